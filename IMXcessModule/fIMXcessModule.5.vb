Imports System.Security.Cryptography
Imports System.IO
Imports cSharedFunc
Imports Microsoft.Reporting.WinForms
Imports System.Threading

'####################################################################################################################
'   Class   :   Base Class
'   Objective:  This class function is to contain all the functions to be used by the various forms to
'               process the door, card and user information. These functions are the middle layer where it
'               process the information between the Forms layer (GUI) and Business Layer (iMXcess Access Control System),
'               and also updating the system database.
'####################################################################################################################
Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------------
    Private Function MoveBlockToCard(ByVal WhichCard As String) As Boolean
        '   Objective:  To delete card from the block card database, change the card status to unblock
        '               and update the log table

        Dim sSQLSelect As String = "SELECT Issued_Date, Issued_Time, Card_Type, Staff_ID, Issued_By," & _
                                   " Blocked_Date, Blocked_Time, Blocked_By FROM IMX_BlockCards WHERE CardNo = '" & WhichCard.Replace("'", "''") & "'"
        Dim sSQLDelete As String = "DELETE FROM IMX_BlockCards WHERE CardNo = '" & WhichCard.Replace("'", "''") & "'"

        Dim sSQLInsert As String = ""
        Dim sSQLUpdate As String = ""
        Dim arrList As ArrayList = New ArrayList
        Dim bSuccess As Boolean = True
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim sIssued_Date As String = ""
        Dim sIssued_Time As String = ""
        Dim sCard_Type As String = ""
        Dim sStaff_ID As String = ""
        Dim sIssued_By As String = ""
        Dim sBlocked_Date As String = ""
        Dim sBlocked_Time As String = ""
        Dim sBlocked_By As String = ""
        Dim bError As Boolean = False

        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, arrList) Then
                MsgBox("Failed to retrieve block information from database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcess - MoveBlockToCard : Failed to retrieve block information from database <" & sSQLSelect & ">")
                Return False
            End If

            If arrList.Count <= 0 Then
                MsgBox("No records is found for this card in the block database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                Return False
            End If

            ' Only the first row is used. Fields are positional after the split on "|", so their
            ' order must follow the SELECT list, and a "|" inside a stored value would shift every
            ' later field.
            Dim arrTemp As String() = arrList.Item(0).ToString.Split("|")
            sIssued_Date = arrTemp(0).Trim
            sIssued_Time = arrTemp(1).Trim
            sCard_Type = arrTemp(2).Trim
            sStaff_ID = arrTemp(3).Trim
            sIssued_By = arrTemp(4).Trim
            sBlocked_Date = arrTemp(5).Trim
            sBlocked_Time = arrTemp(6).Trim
            sBlocked_By = arrTemp(7).Trim

            ' Insert inforamtion to Cards table
            sSQLInsert = "INSERT INTO IMX_Cards VALUES ('" & sIssued_Date.Replace("'", "''") & "', '" & sIssued_Time.Replace("'", "''") & "', '" & sCard_Type.Replace("'", "''") & "', '" & WhichCard.Replace("'", "''") & "', '" & _
                          sStaff_ID.Replace("'", "''") & "', '', '" & sIssued_By.Replace("'", "''") & "')"

            ' The VALUES list is positional and must follow the column order of IMX_Cards; the
            ' sixth column is written empty. The card is inserted before it is deleted from
            ' IMX_BlockCards, so a failed insert leaves the card blocked rather than lost. A
            ' failed delete after a good insert leaves the card in both tables.
            If Not objDB.ExecuteSQLCommand(sSQLInsert) Then
                MsgBox("Failed to insert block records to card database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcess - MoveBlockToCard : Failed to insert record <" & sSQLSelect & ">")
                Return False
            End If

            ' Delete information from BlockCard table
            If Not objDB.ExecuteSQLCommand(sSQLDelete) Then
                MsgBox("Failed to remove block records from database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcess - MoveBlockToCard : Failed to remove record <" & sSQLSelect & ">")
                Return False
            End If

            ' Insert into card history update the unblock date and card information
            ' 02-Jan-2017
            ' ===========================
            ' Update the history first.  If the history update failed will just show error message only.  No disable card
            If IsRecordInHistory(WhichCard, sIssued_Date, sIssued_Time, bError) Then
                ' History rows are matched on card number plus the original issue date and time,
                ' so each issue of a card keeps its own history row. Dates are written as yyyyMMdd
                ' and times as 24-hour HHmm.
                sSQLUpdate = "UPDATE IMX_CardsHistory SET Unblocked_Date = '" & Now.ToString("yyyyMMdd") & "', Unblocked_Time = '" & Now.ToString("HHmm") & "', Unblocked_By = '" & CurrentLoginUser.Replace("'", "''") & "'" & _
                             " WHERE Issued_Date = '" & sIssued_Date.Replace("'", "''") & "' AND Issued_Time = '" & sIssued_Time.Replace("'", "''") & "'" & _
                             " AND CardNo = '" & WhichCard.Replace("'", "''") & "'"

            Else
                ' When IsRecordInHistory reports an error, neither statement is built and
                ' sSQLUpdate stays empty.
                If Not bError Then
                    ' No history record.  Insert one
                    sSQLUpdate = "INSERT INTO IMX_CardsHistory VALUES ('" & sIssued_Date.Replace("'", "''") & "', '" & sIssued_Time.Replace("'", "''") & "', '" & _
                                  sCard_Type.Replace("'", "''") & "', '" & WhichCard.Replace("'", "''") & "', '" & sStaff_ID.Replace("'", "''") & "', '" & sIssued_By.Replace("'", "''") & "', '', '', '', '" & _
                                  sBlocked_Date.Replace("'", "''") & "', '" & sBlocked_Time.Replace("'", "''") & "', '" & sBlocked_By.Replace("'", "''") & "', '" & Now.ToString("yyyyMMdd") & "', '" & Now.ToString("HHmm") & "', '" & _
                                  CurrentLoginUser.Replace("'", "''") & "', '')"

                End If

            End If

            ' The card is already active at this point. A history failure only reports the problem
            ' and returns False; it does not undo the move. The audit entry is written only when
            ' the history step succeeds.
            If Not objDB.ExecuteSQLCommand(sSQLUpdate) Then
                MsgBox("Failed to update card history records to database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcess - MoveBlockToCard : Failed to update card history records to database <" & sSQLUpdate & ">")
                bSuccess = False
            Else
                AuditTrail("Card <" & WhichCard & "> is unblock", "Card Unblock")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcess - MoveBlockToCard : " & ex.Message)
            bSuccess = False

        Finally
            ' Close runs on every path, including the early returns inside Try.
            objDB.Close()

        End Try

        Return bSuccess

    End Function

    Private Function RetrieveLockReleaseTime(ByVal WhichDevice As String) As String
        '   Retrieve Lock Release Time and return it.  If there is no record found in the database, it will return
        '   a default value 05  (you can amend the default value)

        Dim sSQLSelect As String = "SELECT LockReleaseTime FROM Reader WHERE ReaderTag = '" & WhichDevice.Replace("'", "''") & "'"
        Dim ArrList As ArrayList = New ArrayList
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()

        ' The default 05 is returned when the query fails, when no reader row exists, or when an
        ' exception occurs. A stored value is returned trimmed but not reformatted.
        RetrieveLockReleaseTime = Format(5, "00")
        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                MsgBox("Failed to retrieve device information from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveLockReleaseTime : <" & sSQLSelect & ">")
                Return RetrieveLockReleaseTime
            End If

            If ArrList.Count > 0 Then
                ' There is a record.  Process it
                Dim arrTemp As String() = ArrList.Item(0).ToString.Split("|")
                RetrieveLockReleaseTime = arrTemp(0).Trim
            Else
                MsgBox("There is not device information found", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveLockReleaseTime : Failed to retrieve device information <" & ex.Message & ">")

        Finally
            objDB.Close()

        End Try

    End Function

    ''' <summary>
    ''' Returns False only when the query fails or an exception occurs; callers must also handle an
    ''' empty Timer on a True result.
    ''' </summary>
    Private Function RetrieveTimer(ByVal WhichDevice As String, ByRef Timer As String) As Boolean
        '   Retrieve Timer that attaches to the device
        '   Only device button 2 to button 9 can be used.  Device button 1 is just direct buzzer on and off.

        Dim sSQLSelect As String

        sSQLSelect = "SELECT ReaderTimer.RdrTmrSetNo, Timer.StartTime01, Timer.EndTime01 FROM ReaderTimer" & _
                                   " INNER JOIN Timer ON ReaderTimer.TimerTag = Timer.TimerTag" & _
                                   " WHERE (ReaderTimer.ReaderTag = '" & WhichDevice.Replace("'", "''") & "')" & _
                                   " ORDER BY ReaderTimer.RdrTmrSetNo"

        Dim ArrList As ArrayList = New ArrayList
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim bSuccess As Boolean = True
        Dim sTmrSetup(8) As String
        Dim sTimer As String = ""
        Dim iRecCnt As Integer = 0  ' record counter index
        Dim iRdrTmrSetNo As Integer = 0

        objDB.DBServer = DBPath

        ' Initialize Timer setup
        For iRecCnt = 1 To 8
            sTmrSetup(iRecCnt) = "00000000"
        Next

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                MsgBox("Failed to retrieve timer information from database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimer : <" & sSQLSelect & ">")
                Return False
            End If

            If ArrList.Count > 0 Then
                For iRecCnt = 0 To ArrList.Count - 1
                    Dim arrTemp As String() = ArrList.Item(iRecCnt).ToString.Split("|")

                    ' Reader Timer setup number. Reader Timer setup number cannot be less than 2
                    ' This number is equivalent to the 'device' button number
                    '   Setup number 1 --> Device button 2
                    '   Setup number 2 --> Device button 3
                    '   ..........
                    '   Setup number 8 --> Device button 9
                    ' Do not process device button record with number less than 2 because first 2 buttons are fixed function.
                    ' Cannot use it as configurable
                    iRdrTmrSetNo = CInt(arrTemp(0).Trim) - 2
                    ' Set numbers 3 to 10 fill slots 1 to 8; set 5, for example, lands in slot 3.
                    ' Set numbers 1 and 2 give 0 or less and are skipped, so those slots stay at
                    ' 00000000.
                    If iRdrTmrSetNo >= 1 Then
                        ' If the start and end times are four characters each, 0800 and 1700 give
                        ' 08001700, matching the width of the eight-character default.
                        sTmrSetup(iRdrTmrSetNo) = arrTemp(1).Trim & arrTemp(2).Trim ' Start time + End time
                    End If

                Next

                ' When rows exist, the result is the eight slots in set-number order. When no rows
                ' exist, Timer comes back empty while the function still returns True.
                For iRecCnt = 1 To 8
                    sTimer = sTimer & sTmrSetup(iRecCnt)
                Next

            Else
                MsgBox("There is not timer information found for this device", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimer : Failed to retrieve timer information <" & ex.Message & ">")
            bSuccess = False

        Finally
            objDB.Close()

        End Try

        Timer = sTimer
        Return bSuccess

    End Function

    ''' <summary>
    ''' Returns False only when the query fails or an exception occurs.
    ''' </summary>
    Private Function RetrieveTimezone(ByVal WhichDevice As String, ByRef Timezone As String) As Boolean
        '   Retrieve Timezone that attaches to the device
        '   Only device button 2 to button 9 can be used.  Device button 1 is just direct buzzer on and off.

        Dim sSQLSelect As String = "SELECT SetNo, TZTag FROM ReaderTimezone" & _
                                   " WHERE ReaderTag = '" & WhichDevice.Replace("'", "''") & "' ORDER BY SetNo"
        Dim ArrList As ArrayList = New ArrayList
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim bSuccess As Boolean = True
        Dim sTmzSetup(8) As String
        Dim sTimezone As String = ""
        Dim iRecCnt As Integer = 0  ' record counter index
        Dim sManageTmzSetup As String = ""
        Dim iRdrTmzSetNo As Integer = 0
        Dim sTZTimerSetNo As String = ""

        objDB.DBServer = DBPath


        ' Initialize Timer setup
        For iRecCnt = 1 To 8
            sTmzSetup(iRecCnt) = "00000000"
        Next

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                MsgBox("Failed to retrieve timezone information from database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimezone : Failed to retrieve timezone from database <" & sSQLSelect & ">")
                Return False
            End If

            If ArrList.Count > 0 Then
                For iRecCnt = 0 To ArrList.Count - 1
                    Dim arrTemp As String() = ArrList.Item(iRecCnt).ToString.Split("|")

                    iRdrTmzSetNo = CInt(arrTemp(0).Trim)
                    sManageTmzSetup = arrTemp(1).Trim

                    ' Only setup number 1 and 2 are being used as management programmable button.  No timer.
                    ' Set No = 1  --> Group Access
                    ' Set No = 2 --> Mgmt programmable device 1
                    If Not (iRdrTmzSetNo = 1 Or iRdrTmzSetNo = 2) Then
                        ' Set numbers 3 to 10 fill slots 1 to 8, so set 3 goes to slot 1. The
                        ' device tag for the timer lookup comes from the item selected in
                        ' cboMgmt_PrgDev; with nothing selected this line throws, and the function
                        ' returns False.
                        sTZTimerSetNo = RetrieveTZTimerSetNo(cboMgmt_PrgDev.SelectedItem.ToString, sManageTmzSetup, iRdrTmzSetNo)
                        If sTZTimerSetNo <> "" Then
                            ' An empty result, which comes from a failed query or from no matching
                            ' row, is stored as eight zeros so that every slot keeps the same
                            ' width.
                            sTmzSetup(iRdrTmzSetNo - 2) = sTZTimerSetNo
                        Else
                            sTmzSetup(iRdrTmzSetNo - 2) = "00000000"
                        End If

                    End If

                Next

                ' The slots are joined in set-number order. With no rows, Timezone comes back
                ' empty while the function still returns True.
                For iRecCnt = 1 To 8
                    sTimezone = sTimezone & sTmzSetup(iRecCnt)
                Next

            Else
                MsgBox("No timezone records is found for the device in the database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimezone : No timezone records found for " & WhichDevice)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimezone : <" & ex.Message & ">")
            bSuccess = False

        Finally
            objDB.Close()

        End Try

        Timezone = sTimezone
        Return bSuccess

    End Function

    ''' <summary>
    ''' Returns an empty string when the query fails, no row matches or an exception occurs.
    ''' Otherwise it returns the eight day timer codes joined in order.
    ''' </summary>
    Private Function RetrieveTZTimerSetNo(ByVal DevTag As String, ByVal TimezoneTag As String, ByVal SetNo As String) As String
        '   To retrieve the timer numbers of the timezone.  The timer numbers make up a timezone to be recognized by IMXcess system.
        Dim sTmr_Set As String = ""
        Dim sTimer_SetNo() As String
        ' SetNo is sent as two digits, so 3 becomes 03, and the stored SetNo must be in that form
        ' to match. Only the first matching row is read.
        Dim sSQLSelect As String = "SELECT Timezone.MonTmr, Timezone.TueTmr, Timezone.WedTmr, Timezone.ThuTmr," & _
                                   " Timezone.FriTmr, Timezone.SatTmr, Timezone.SunTmr, Timezone.HolTmr" & _
                                   " FROM ReaderTimezone INNER JOIN Timezone ON ReaderTimezone.TZTag = Timezone.TZTag WHERE" & _
                                   " (ReaderTimezone.TZTag = '" & TimezoneTag.Replace("'", "''") & "')" & _
                                   " AND (ReaderTimezone.SetNo = '" & String.Format("{0:00}", CInt(SetNo)) & "')"
        Dim ArrList As ArrayList = New ArrayList
        Dim sTmzSetup As String = "00000000"
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()

        objDB.DBServer = DBPath
        Try
            ' A failed query does not return here. The list stays empty, so the function returns
            ' an empty string.
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                MsgBox("Failed to retrieve timezone information from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTZTimerSetNo : Retrieval of timezone information failed <" & sSQLSelect & ">")
            End If

            If ArrList.Count > 0 Then
                Dim arrTemp As String() = ArrList.Item(0).ToString.Split("|")

                ' The timezone table has 8 timers, one for each column
                '   Timezone.MonTmr  --> column 1
                '   Timezone.TueTmr  --> column 2
                '   Timezone.WedTmr  --> column 3
                '   Timezone.ThuTmr  --> column 4
                '   Timezone.FriTmr  --> column 5
                '   Timezone.SatTmr  --> column 6
                '   Timezone.SunTmr  --> column 7
                '   Timezone.HolTmr  --> column 8
                ReDim sTimer_SetNo(7)
                ' Each day column's timer tag is turned into a timer code for the same device. The
                ' codes are joined in Mon to Sun order, then Hol.
                sTimer_SetNo(0) = RetrieveTimerSet(DevTag, arrTemp(0).Trim)
                sTimer_SetNo(1) = RetrieveTimerSet(DevTag, arrTemp(1).Trim)
                sTimer_SetNo(2) = RetrieveTimerSet(DevTag, arrTemp(2).Trim)
                sTimer_SetNo(3) = RetrieveTimerSet(DevTag, arrTemp(3).Trim)
                sTimer_SetNo(4) = RetrieveTimerSet(DevTag, arrTemp(4).Trim)
                sTimer_SetNo(5) = RetrieveTimerSet(DevTag, arrTemp(5).Trim)
                sTimer_SetNo(6) = RetrieveTimerSet(DevTag, arrTemp(6).Trim)
                sTimer_SetNo(7) = RetrieveTimerSet(DevTag, arrTemp(7).Trim)

                ' Combine 8 timer numbers into 1 timezone
                sTmr_Set = sTimer_SetNo(0) & sTimer_SetNo(1) & sTimer_SetNo(2) & sTimer_SetNo(3) & sTimer_SetNo(4) & sTimer_SetNo(5) & sTimer_SetNo(6) & sTimer_SetNo(7)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTZTimerSetNo : " & ex.Message)

        Finally
            objDB.Close()

        End Try

        Return sTmr_Set

    End Function

    Private Function RetrieveTimerSet(ByVal WhichDevTag As String, ByVal WhichTimerTag As String) As String
        '   To retrieve the timer number from the Reader Timer
        Dim sCurrentTimer As String = "0"   ' Default timer number
        Dim sSQLSelect As String = "SELECT RdrTmrSetNo FROM ReaderTimer" & _
                                   " WHERE (ReaderTag = '" & WhichDevTag.Replace("'", "''") & "')" & _
                                   " AND (TimerTag = '" & WhichTimerTag.Replace("'", "''") & "')"
        Dim ArrList As ArrayList = New ArrayList
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim iSetNo As Integer
        Dim iTimerNo As Integer

        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                MsgBox("Retrieve timer information failed", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimerSet : Retrieve timer information failed <" & sSQLSelect & ">")
                Return sCurrentTimer
            End If

            If ArrList.Count > 0 Then
                Dim arrTemp As String() = ArrList.Item(0).ToString.Split("|")
                iSetNo = CInt(arrTemp(0).Trim)

                ' Timer setup number cannot be less than 2
                ' 0 and 1 are fixed functions
                ' However database requir Timer number between 01 and 99.
                ' Minus 2 before returning the value as reader need 8 timer numbers.  0-9.
                iTimerNo = iSetNo
                ' Set number 1 maps to F, set number 2 to 0, and any set number n from 3 upward to
                ' n minus 2, so set 5 gives 3. A failed query, a missing row and an exception all
                ' return the default 0, which is the same code as set number 2.
                If iTimerNo = 1 Then
                    sCurrentTimer = "F"
                ElseIf iTimerNo = 2 Then
                    sCurrentTimer = "0"
                Else
                    sCurrentTimer = CStr(iTimerNo - 2)
                End If

            Else
                MsgBox("No reader timer record is found for this device", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimerSet : Reader timer not found <" & sSQLSelect & ">")
                Return sCurrentTimer

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveTimerSet : <" & ex.Message & ">")

        Finally
            objDB.Close()

        End Try

        Return sCurrentTimer

    End Function

    ''' <summary>
    ''' Outcomes are as follows. No row gives False with iError 0. A failed query gives False with
    ''' 1. An exception gives False with 2. A row gives True, with iError 0 when IMX_Mgmt is "0" and
    ''' 1 otherwise. iError 1 therefore has a different meaning depending on the return value.
    ''' </summary>
    Private Function IsCardRegister(ByVal CardNo As String, ByRef iError As Integer) As Boolean
        '   To check if the card is registered.  If the card is registered, it will return True.  False if the
        '   card is unregistered.  iError returns true if card is iMXcess card and is unregistered

        Dim sSQLSelect As String = "SELECT IMX_Mgmt FROM Cards WHERE CardNo = '" & CardNo.Replace("'", "''") & "'"
        Dim ArrList As ArrayList = New ArrayList
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim bCardRegister As Boolean = True ' Default assume card is registered

        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                iError = 1
                Return False
            End If

            If ArrList.Count <= 0 Then
                ' There is no record.  Card is unregister
                iError = 0
                bCardRegister = False

            Else
                Dim arrTemp As String() = ArrList.Item(0).ToString.Split("|")

                If arrTemp(0).Trim = "0" Then
                    ' If the IMX_Mgmt flag is not set, it is an iMXcess card
                    iError = 0
                Else
                    iError = 1
                End If

            End If

        Catch ex As Exception
            iError = 2
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - IsCardRegister : Failed to retrieve card information <" & ex.Message & ">")
            bCardRegister = False

        Finally
            objDB.Close()

        End Try

        Return bCardRegister

    End Function

    ''' <summary>
    ''' Returns True only when an IMX_CardSerial row exists with a non-blank serial. bError is False
    ''' only after the query has run; on failure or exception the result is False and bError is
    ''' True, so check bError before reading False as "not a card".
    ''' </summary>
    Private Function IsIMXcessCard(ByVal WhichCard As String, ByRef bError As Boolean) As Boolean
        '   To check if the card is a IMXcess card
        '   If yes return True else return False
        Dim sSQLSelect As String = "SELECT CardSerialNo FROM IMX_CardSerial WHERE CardNo = '" & WhichCard.Replace("'", "''") & "'"
        Dim ArrList As ArrayList = New ArrayList
        Dim bSuccess As Boolean = True  ' Default is a IMXcess card = True
        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()

        objDB.DBServer = DBPath

        Try
            If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
                MsgBox("Failed to retrieve card status from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcess - IsIMXcessCard : Retrieval of card status failed <" & sSQLSelect & ">")
                bError = True
                Return False
            End If

            If ArrList.Count > 0 Then
                Dim arrTemp As String() = ArrList.Item(0).ToString.Split("|")
                If arrTemp(0).Trim = "" Then
                    bSuccess = False
                Else
                    bSuccess = True
                End If
            Else
                bSuccess = False
            End If

            bError = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcess - IsIMXcessCard : " & ex.Message)
            bError = True
            bSuccess = False

        Finally
            objDB.Close()

        End Try

        Return bSuccess

    End Function

    ''' <summary>
    ''' The steps run in this order: an existing IMX_Cards record is moved to history, the encoder
    ''' card is checked, floor, door and card information are read, and then the card and
    ''' anti-passback data are written. The history move happens before the encoder check, so a
    ''' later failure leaves the old record already in history.
    ''' </summary>
    Private Function IssueUserCard() As Boolean
        '   To enroll user into the system

        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim sSQLSelect As String = "SELECT CardNo FROM IMX_Cards WHERE CardNo = '" & txtUser_CardNo.Text.Replace("'", "''") & "'"
        Dim ArrList As ArrayList = New ArrayList
        Dim bIsAvailable As Boolean = True
        Dim sCardNo As String = ""
        Dim sCardNoWiegand26 As String = ""
        Dim sCardNoWiegand20 As String = ""
        Dim bIssueAPB As Boolean = True
        Dim iResult As Integer = 0
        Dim sCardNo_Floor As String = ""
        Dim sCardNoDoorAccess As String = ""
        Dim sExpDate As String = ""
        Dim sPIN As String = ""
        Dim sStaffID As String

        Dim APBRec As LORVARENHotelAccV2.APBType

        ' Retrieve the staff with the card number.
        ' This is because the issue card might be for Contractor.  Therefore stafff ID number may not be the same as the card ID number
        sStaffID = RetrieveStaffID(txtUser_CardNo.Text)

        objDB.DBServer = DBPath
        ' A failed lookup only reports the error, and issuing continues as if the card had not
        ' been issued.
        If Not objDB.ExecuteSQLQuery(sSQLSelect, ArrList) Then
            MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - btnUser_Issue_Click() : Query from database failed <" & sSQLSelect & ">")
        ElseIf ArrList.Count > 0 Then
            If MsgBox("The selected card has already been issued to the user. Do you want to remove existing record and continue to issue the card?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                Return False
            End If
            If Not MoveCardToHistory(txtUser_CardNo.Text) Then
                Return False
            End If

        End If

        ' Check is there always card in the encoder
        iResult = mIMXcess.IsCardInEncoder(sCardNo) ' card number is in Mifare format

        ' An empty result pads to 00000000 and converts to 0. Similarly, 00000123 becomes 123,
        ' which Hex turns into 7B.
        sCardNo = sCardNo.PadLeft(8, "0")           ' if it is something numeric, pad a zero infront

        '   Convert Mifare to iMXcess card (002--> F02)
        sCardNo = Hex(CLng(sCardNo))                ' Convert the number to hexadecimal

        If Not iResult = 0 Then
            MsgBox(mIMXcess.ErrorVal(iResult), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - IssueUserCard : Error <" & mIMXcess.ErrorVal(iResult) & ">")
            Return False
        End If

        ' Convert Mifare card number to Wiegand 26
        sCardNoWiegand26 = mIMXcess.ConvertMifareToWiegand26(sCardNo)
        ' Convert Wiegand 26 to the normal 20 bits card
        sCardNoWiegand20 = mIMXcess.ConvertWiegand26To20Bit(sCardNoWiegand26)

        ' Check if the card inserted is not the same in the database.  Means wrong card is inserted
        If txtUser_CardNo.Text <> sCardNoWiegand20 Then
            ' This is an exact string match, so the text box must hold the 20-bit number in the
            ' same form, leading zeros included, that ConvertWiegand26To20Bit returns.
            MsgBox("The selected user's card number is different from the card inserted into the card encoder." & _
                   " Please remove the current card and insert the card with the card holder's card", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            Return False
        End If

        ' Check if there is already user information in the card
        iResult = mIMXcess.IsCardEmpty(bIsAvailable)
        ' A positive result is an encoder error. Otherwise, bIsAvailable being False means the
        ' card already holds data, and the operator must confirm before it is overwritten.
        If iResult > 0 Then
            MsgBox(mIMXcess.ErrorVal(iResult), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            Return False
        Else
            If (Not bIsAvailable) Then
                If MsgBox("Do you wish to overwrite the existing card with the current information?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "") = MsgBoxResult.No Then Return False
            End If
        End If

        ' Retrieve User information : Floor access
        If Not RetrieveFloorSelection(txtUser_CardNo.Text, sCardNo_Floor) Then Return False

        ' Retrieve user Door access
        If Not RetrieveDoorAccessibility(txtUser_CardNo.Text, sCardNoDoorAccess) Then Return False

        ' Get the card's expiry date, PIN and anti-passback record
        If Not RetrieveCardInfo(txtUser_CardNo.Text, sExpDate, sPIN, APBRec) Then Return False

        ' Issue to card
        iResult = mIMXcess.Issue_UserCard(IMXCustCode, sExpDate, "1159", sPIN, sCardNo_Floor, sCardNoDoorAccess)  ' Default system no

        ' Returns True only when both the card write and the anti-passback issue return 0, and
        ' only then are the card record saved and the audit entry written. A failed anti-passback
        ' step leaves the card written with no saved record.
        If iResult > 0 Then
            ' Failed to issue the card
            bIssueAPB = False
        Else
            ' Issue the anti-passback information to the card
            iResult = mIMXcess.Issue_APB(APBRec)
            If iResult = 0 Then
                SaveIMXCardInfo("CG", txtUser_CardNo.Text, sStaffID, "", CurrentLoginUser)
                AuditTrail("IMXcess User card issued to <" & txtUser_Name.Text & ">", "IMXcess User card issued")
                bIssueAPB = True
            Else
                bIssueAPB = False

            End If
        End If

        Return bIssueAPB

    End Function

    Private Function IsCardInHistory(ByVal WhichCard As String, ByVal WhichError As Integer) As Boolean
        '   To check if the card is in IMX_CardHistory table.  Those cards that are in data stores by IMXcess with
        '   number from 1 to XX.  These cards might have attached to particular user but were replaced with new
        '   card and thus move to history.  Or it might have move to history because the user already unentrolled

        Dim objDB As clsDB.clsDatabase = New clsDB.clsDatabase()
        Dim bCardInHistory As Boolean = False   ' Default is that cards is not in history
        Dim sSQLSelect As String = "SELECT CardNo FROM IMX_CardsHistory WHERE CardNo = '" & WhichCard.Replace("'", "''") & "'"
        Dim arrList As ArrayList = New ArrayList

        objDB.DBServer = DBPath
        ' A failed query returns True, the same as a found card, so a caller reading True alone
        ' cannot tell the two cases apart.
        If Not objDB.ExecuteSQLQuery(sSQLSelect, arrList) Then
            MsgBox("Failed to retrieve card information from the history database", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcess - IsCardInHistory() : Failed to retrieve card information from the history database <" & sSQLSelect & ">")
            WhichError = 1
            Return True

        End If

        If arrList.Count > 0 Then
            bCardInHistory = True
        End If

        WhichError = 0
        Return bCardInHistory

    End Function


End Class
