' Parses one text frame from a device and turns it into a row in the form's transaction list. It
' can also update the status-bar icons, the car-park display, or the form-level key fields. The
' first seven characters hold the device code, the unit and a three-letter transaction code, and
' that code picks a branch. Each branch runs only when the frame length, counted after a carriage
' return is appended, matches that frame's layout. Most branches convert the device code from hex,
' let ProcessTransaction fill the date, time, status and name, and turn the "TO" or "OK" status
' into text. They then pass the row to DisplayTransaction with an Alarm, Door or System category.
' A few branches read the matching setting from the Reader table through clsDatabase. Every
' exception is caught and written to the error log, and the database object is always closed in
' the Finally block.
Imports clsDB.clsDatabase
Imports cLogs
Imports CarPark

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for one received frame, which is not returned or stored. The parsed result goes
    ''' to DisplayTransaction, UpdateIconStatus, fCPark.UpdatePB or the Key and RetrieveKey fields.
    ''' A frame whose code is unknown, or whose length does not match its branch, produces no row
    ''' and no error. Within a call, the date, time, status and name always come from the frame or
    ''' from ProcessTransaction, never from an earlier call, because all of them are locals.
    ''' </summary>
    Public Sub UpdateTransactionList(ByVal Transaction As String)
        ' A new database object is made on each call and closed in the Finally block. It is only
        ' queried by the CAU, CDX, CCX, CPE, CUE and PET branches, but it is created and closed
        ' for every frame.
        Dim clsDB As New clsDB.clsDatabase
        Dim strTransactionCode, strDate, strTime, strDeviceCode, strCardNo, strDesc, strSQL As String
        Dim strStatus, strName As String
        Dim arrResults As ArrayList
        Dim strSettingStatus As String
        Dim strBinaryReader, strUnitNo As String
        Dim strReturn() As String
        Dim car, CardCount As String

        ' The server name must be set before any ExecuteSQLQuery call below. The branches that
        ' query depend on it being done here, ahead of the Try.
        clsDB.DBServer = SQL.DBServer

        ' The Try covers all parsing, so a malformed hex field or a short frame raises an
        ' exception that the Catch logs instead of passing to the caller. The Finally also runs
        ' after the Exit Sub statements in the database-failure paths, so the connection is closed
        ' on every way out.
        Try

            ' start parsing device transaction

            strDeviceCode = Mid(Transaction, 1, 2)

            ' These are the two characters after the device code. The branches below read the same
            ' characters again with Mid(Transaction, 3, 2) and pass them as the unit argument.
            strUnitNo = Mid(Transaction, 3, 2)

            ' Frames starting with "XCC" carry their code one position earlier. "XCCKEY..." gives
            ' "KEY" from position 4, while "0A01ATP..." gives "ATP" from position 5. "KEY" and
            ' "RXS" match no Case and reach Case Else, which tests the full six-character prefix.
            strTransactionCode = Mid(Transaction, If(Mid(Transaction, 1, 3) = "XCC", 4, 5), 3)

            ' Every output field starts cleared. Branches that parse no card number, such as DRX,
            ' then show no card rather than one left over from another branch.
            strBinaryReader = vbNullString

            strDate = vbNullString

            strTime = vbNullString

            strCardNo = vbNullString

            strDesc = vbNullString

            strName = ""

            strSQL = vbNullString

            arrResults = New ArrayList

            strReturn = Nothing

            strSettingStatus = vbNullString

            ' The carriage return is added before any length test, so every length below counts
            ' it. An ATP event frame of 29 characters tests as 30, and a 21-character
            ' acknowledgement tests as 22. Any field read to the end of the string also ends with
            ' this character.
            Transaction = Transaction & vbCr

            ' A frame that reaches a Case but fails that Case's length test falls out of the
            ' Select and is dropped silently.
            Select Case strTransactionCode

                ' ATP frames come in three sizes: 30 for a full event with a card, 22 for a
                ' reader-down report, and 10 for a status byte only. Each size has its own layout
                ' below.
                Case "ATP" 'Device Auto Pulse

                    ' The two-character hex device code becomes a decimal string through the
                    ' implicit Integer-to-String conversion. For example "0A" gives "10" and "05"
                    ' gives "5". A non-hex code raises an exception, which the Catch logs.
                    strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                    ' Padding restores two digits for values below 10, so "5" becomes "05". Values
                    ' of 100 and above keep all three digits, since PadLeft never shortens.
                    strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                    ' Layout is: device 1-2, unit 3-4, code 5-7, status byte 8-9, date digits
                    ' 10-15, time 16-21, card 22-27, event code 28-29, and the appended CR at 30.
                    If Transaction.Length = 30 Then

                        ' Built in day/month/year order: positions 14-15, then 12-13, then the
                        ' first two digits of the current year joined to positions 10-11 as a
                        ' four-digit year.
                        strDate = Mid(Transaction, 14, 2) & "/" & Mid(Transaction, 12, 2) & "/" & Mid(Date.Now.Year, 1, 2) & Mid(Transaction, 10, 2)

                        ' Positions 16-21 are read as pairs, so "134502" becomes "13:45:02".
                        strTime = Mid(Transaction, 16, 2) & ":" & Mid(Transaction, 18, 2) & ":" & Mid(Transaction, 20, 2)

                        ' The six card characters are kept raw here and converted later only when
                        ' the CardDigit setting asks for it.
                        strCardNo = Mid(Transaction, 22, 6)

                        CheckUnregCardExists()

                        ' The status byte goes hex to integer to a base-2 digit string, then
                        ' through CInt and a seven-digit zero-padded format. For example "05"
                        ' gives 5, then "101", then "0000101", and "63" gives 99, then "1100011".
                        ' For bytes below 80 hex, position 7 of the result is the lowest bit and
                        ' position 1 is bit 6.
                        strBinaryReader = String.Format("{0:0000000}", CInt(Convert.ToString(Convert.ToInt32(Mid(Transaction, 8, 2), 16), 2)))

                        ' Positions 28-29 are the event code. The description returned is compared
                        ' with fixed texts below to choose the category, so those texts must match
                        ' what TransCode returns exactly.
                        strDesc = TransCode(Mid(Transaction, 28, 2))

                        ' The lookup uses the decimal, padded device code together with the raw
                        ' unit characters.
                        strName = GetDeviceName(strDeviceCode, Mid(Transaction, 3, 2))

                        ' With CardDigit "1", the six hex card characters become a decimal string,
                        ' so "00FF10" becomes "65296" with no leading zeros kept. A "Valid Pin"
                        ' event keeps the raw characters.
                        If CardDigit = "1" And strDesc <> "Valid Pin" Then

                            strCardNo = Convert.ToInt32(strCardNo, 16)

                        End If

                        ' This is called after the optional conversion, so it receives the same
                        ' card text that is displayed.
                        CheckCardType(strCardNo)

                        ' The named alarm events win over every bit test, so they are always shown
                        ' as Alarm whatever the status byte holds.
                        If strDesc = "Door Force Open Alarm" Or strDesc = "Door Left Open Alarm" Or strDesc = "Zone Alarm" Or strDesc = "Duress Alarm" Or strDesc = "Zone 2 Alarm" Then

                            DisplayTransaction(strDate, strTime, strCardNo, strDesc, strName, TxnCategory.Alarm)

                        ElseIf strBinaryReader = "1100011" Then

                            ' "1100011" is the status byte 63 hex. It has bits 1 and 6 set, which
                            ' would also satisfy the System test below. This check must stay ahead
                            ' of that test for such events to be shown as Door.
                            DisplayTransaction(strDate, strTime, strCardNo, strDesc, strName, TxnCategory.Door)

                        ElseIf Mid(strBinaryReader, 6, 1) = 1 Or _
                        Mid(strBinaryReader, 2, 1) = 1 Or _
                        Mid(strBinaryReader, 1, 1) = 1 Or strDesc = "AC Fail" Or strDesc = "AC Back" Or _
                        strDesc = "Add Card" Or strDesc = "Delete Card" Or strDesc = "Security On" Or _
                        strDesc = "Security Off" Or strDesc = "Error Read" Or strDesc = "Interlock" Then

                            ' Bit positions are read from the seven-digit string. Position 6 is
                            ' bit 1, position 2 is bit 5, and position 1 is bit 6. Any of them
                            ' set, or any of the listed system descriptions, makes the row System.
                            ' Each Mid result is compared with the number 1 through VB's implicit
                            ' conversion.
                            DisplayTransaction(strDate, strTime, strCardNo, strDesc, strName, TxnCategory.System)

                        Else

                            ' Everything not caught above, including ordinary card events, is
                            ' listed as Door.
                            DisplayTransaction(strDate, strTime, strCardNo, strDesc, strName, TxnCategory.Door)

                        End If

                        ' Display reader icon on status bar
                        If Mid(strBinaryReader, 7, 1) = 1 Then

                            ' Only the lowest bit of the status byte decides the reader icon: "1"
                            ' when set and "0" when clear. This happens for every full ATP event,
                            ' after the row is displayed.
                            UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "1"c)
                        Else
                            UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "0"c)
                        End If


                    ElseIf Transaction.Length = 22 Then

                        ' A 22-length ATP frame has the same date and time positions as the full
                        ' event but no card or event code. It is always reported as a reader-down
                        ' alarm.
                        strDate = Mid(Transaction, 14, 2) & "/" & Mid(Transaction, 12, 2) & "/" & Mid(Date.Now.Year, 1, 2) & Mid(Transaction, 10, 2)

                        strTime = Mid(Transaction, 16, 2) & ":" & Mid(Transaction, 18, 2) & ":" & Mid(Transaction, 20, 2)

                        strName = GetDeviceName(strDeviceCode, Mid(Transaction, 3, 2))

                        ' The description is fixed rather than looked up, because this frame has
                        ' no event code.
                        strDesc = "Reader Down"

                        ' The code was already padded when the branch began, so this line changes
                        ' nothing.
                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ' The card field is still the cleared value set at the top, so the row
                        ' shows no card number.
                        DisplayTransaction(strDate, strTime, strCardNo, strDesc, strName, TxnCategory.Alarm)


                        ' "X" marks the reader icon as down, in contrast to the "1" and "0" used
                        ' for the status byte.
                        UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "X"c)

                    ElseIf Transaction.Length = 10 Then

                        ' A 10-length frame has only the status byte at 8-9. It is used only when
                        ' those two characters pass IsNumeric, so a byte such as "0A" is ignored
                        ' and no icon changes. No row is displayed for this size.
                        If IsNumeric(Mid(Transaction, 8, 2)) = True Then

                            ' Uses the same hex-to-seven-digit conversion as the full event, so
                            ' the lowest bit again sits at position 7.
                            strBinaryReader = String.Format("{0:0000000}", CInt(Convert.ToString(Convert.ToInt32(Mid(Transaction, 8, 2), 16), 2)))



                            strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                            ' Manage reader icon on status bar
                            If Mid(strBinaryReader, 7, 1) = 1 Then

                                ' The icon follows the lowest status bit in the same way as for a
                                ' full event.
                                UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "1"c)
                            Else
                                UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "0"c)
                            End If

                        End If

                    End If

                ' Add-card replies, under either code, are 27 characters plus the CR and carry the
                ' card at 22-27.
                Case "CCA", "CAX"

                    If Transaction.Length = 28 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ' Date, time, status and name are not assigned anywhere else in this
                        ' branch, so the values displayed come from this call. The same holds in
                        ' every branch that calls it.
                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        ' The card is taken from the raw frame after ProcessTransaction. The hex
                        ' conversion depends only on CardDigit; unlike ATP, there is no "Valid
                        ' Pin" exception here.
                        strCardNo = Mid(Transaction, 22, 6)

                        If CardDigit = "1" Then

                            strCardNo = Convert.ToInt32(strCardNo, 16)

                        End If

                        ' Only "TO" gets fixed text here. Every other status, including "OK", is
                        ' turned into text by GetCardStatus.
                        If strStatus = "TO" Then

                            strStatus = "Add Card Time Out"

                        Else

                            strStatus = GetCardStatus(strStatus)

                        End If

                        ' Card-maintenance replies are always listed as System, with the card
                        ' number shown.
                        DisplayTransaction(strDate, strTime, strCardNo, strStatus, strName, TxnCategory.System)


                    End If

                ' Same layout and handling as the add-card reply, except for the time-out text.
                Case "CCD" 'Delete Card Sent Status

                    If Transaction.Length = 28 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strCardNo = Mid(Transaction, 22, 6)

                        If CardDigit = "1" Then

                            strCardNo = Convert.ToInt32(strCardNo, 16)

                        End If

                        ' Here too, only "TO" is fixed text and all other statuses go through
                        ' GetCardStatus.
                        If strStatus = "TO" Then

                            strStatus = "Delete Card Time Out"

                        Else

                            strStatus = GetCardStatus(strStatus)

                        End If

                        DisplayTransaction(strDate, strTime, strCardNo, strStatus, strName, TxnCategory.System)


                    End If

                ' This starts the plain acknowledgement pattern repeated by most codes below. The
                ' frame is 21 characters plus the CR, and "TO" or "OK" becomes branch-specific
                ' text. Any other status is shown exactly as ProcessTransaction returned it.
                Case "SCS" 'Device Cold Start Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Cold Start Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Cold Start Successful"

                        End If

                        ' Acknowledgements carry no card, so an empty card column is passed.
                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a date and time send, 22 characters with the CR.
                Case "TDT" 'Device Date Time Send Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Date/Time Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Date/Time Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a timezone send, 22 characters with the CR.
                Case "TTZ" 'Device Timezone Send Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Timezone Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Timezone Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of clearing all cards. No card number is shown even though
                ' the text mentions cards.
                Case "CCC" 'Delete All Card Sent Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Delete All Card Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Delete All Card Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a pointer edit, 22 characters with the CR.
                Case "APE" 'Set Device Pointer Address Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Edit Pointer Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Edit Pointer Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of clearing the transaction log, 22 characters with the
                ' CR.
                Case "ATX" 'Clear Transaction Log Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Clear All Transaction Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Clear All Transaction Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' The lock-release reply is longer, 46 characters plus the CR. The text after the
                ' time is shown in an extra column.
                Case "CPR" 'Pulse Lock Release Sent Status

                    If Transaction.Length = 47 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Pulse Lock Release Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Pulse Lock Release Successful"

                        End If

                        ' The extra column is everything from position 22 to the end, with leading
                        ' and trailing spaces removed by Trim.
                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System, Trim(Mid(Transaction, 22)))


                        ' Display Pulse Lock Release icon in status bar
                        UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "1"c)

                    End If

                ' Second lock-release reply, with the same 47 length, extra column and icon update
                ' as CPR.
                Case "CP2"

                    If Transaction.Length = 47 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Pulse Lock Release 2 Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Pulse Lock Release 2 Successful"

                        End If

                        ' The icon below is set to "1" after the row is shown, whether the status
                        ' was a time-out or a success.
                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System, Trim(Mid(Transaction, 22)))


                        ' Display Pulse Lock Release icon in status bar
                        UpdateIconStatus(strDeviceCode, Mid(Transaction, 3, 2), "1"c)

                    End If

                ' Plain acknowledgement of the lock release time send.
                Case "TLT" 'Device Input 1 Lock Release Time Send

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Lock Release Time Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Lock Release Time Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of the floor release time send.
                Case "LRT" 'Lift Floor Lock Release Time Send

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Floor Release Time Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Floor Release Time Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of the door-left-open time send.
                Case "TDL" 'Device Door Left Open Time Send

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Door Left Open Time Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Door Left Open Time Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' The reply does not carry the on or off value. The label is rebuilt from the
                ' AntiPassback column stored for this reader at the moment the reply is handled.
                Case "CAU" 'Anti Passback Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        ' The Reader row is matched on UnitNo using the decimal, padded device
                        ' code, not the unit characters from positions 3-4.
                        strSQL = "SELECT AntiPassback FROM Reader WHERE UnitNo = '" & strDeviceCode & "'"

                        ' On a failed query the user is told, and the method returns without
                        ' displaying a row. The Finally block still closes the connection.
                        If clsDB.ExecuteSQLQuery(strSQL, arrResults) = False Then

                            MsgBox("Unable to load anti passback value from database.")

                            Exit Sub

                        End If

                        ' Only the first field of the first result row is used. An empty result
                        ' makes arrResults(0) raise an exception, which the Catch logs, and no row
                        ' is shown.
                        strReturn = Split(arrResults(0), "|")

                        ' A stored "0" means off, and any other value means on.
                        If strReturn(0) = "0" Then
                            strSettingStatus = "Anti Passback OFF "
                        Else
                            strSettingStatus = "Anti Passback ON "
                        End If

                        ' The result text joins the setting label to the outcome, for example
                        ' "Anti Passback ON Send Successful".
                        If strStatus = "TO" Then

                            strStatus = strSettingStatus & "Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = strSettingStatus & "Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Accepts either a 28-length reply or a 53-length one. Both carry the card at
                ' 22-27.
                Case "CAE" 'Card Antipassback Status

                    If Transaction.Length = 28 Or Transaction.Length = 53 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strCardNo = Mid(Transaction, 22, 6)

                        If CardDigit = "1" Then

                            strCardNo = Convert.ToInt32(strCardNo, 16)

                        End If

                        If strStatus = "TO" Then

                            strStatus = "Card Anti-Passback Update Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Card Anti-Passback Update Successful"

                        End If

                        ' Everything from position 28 onward, trimmed of spaces, goes to the extra
                        ' column. For the 28-length form this is only the appended CR.
                        DisplayTransaction(strDate, strTime, strCardNo, strStatus, strName, TxnCategory.System, Trim(Mid(Transaction, 28)))


                    End If

                ' Plain acknowledgement of a holiday send.
                Case "THO" 'Device Holiday Send

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Holiday Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Holiday Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of an alarm latch release.
                Case "CAR"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Alarm Latch Release Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Alarm Latch Release Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' As with anti-passback, the label comes from the stored DoorSensor column of the
                ' Reader row whose UnitNo equals the converted device code.
                Case "CDX" 'Enable/Disable Door Sensor status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strSQL = "SELECT DoorSensor FROM Reader WHERE UnitNo = '" & strDeviceCode & "'"

                        If clsDB.ExecuteSQLQuery(strSQL, arrResults) = False Then

                            MsgBox("Unable to load door sensor value from database.")

                            Exit Sub

                        End If

                        strReturn = Split(arrResults(0), "|")

                        ' Polarity here is the reverse of anti-passback: a stored "0" produces the
                        ' "Enable" label.
                        If strReturn(0) = "0" Then

                            strSettingStatus = "Enable Door Sensor "

                        Else

                            strSettingStatus = "Disable Door Sensor "

                        End If

                        If strStatus = "TO" Then

                            ' No "Send" word is added here, so the text reads, for example,
                            ' "Enable Door Sensor Time Out".
                            strStatus = strSettingStatus & "Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = strSettingStatus & "Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If


                ' Plain acknowledgement of clearing timezones.
                Case "TTX" 'Clear Timezone

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Clear Timezone Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Clear Timezone Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of clearing holidays.
                Case "THX" 'Clear Holiday

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Clear Holiday Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Clear Holiday Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' A 47-length reply whose label comes from the stored CardDatabase column.
                Case "CCX"

                    If Transaction.Length = 47 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strSQL = "SELECT CardDatabase FROM Reader WHERE UnitNo = '" & strDeviceCode & "'"

                        If clsDB.ExecuteSQLQuery(strSQL, arrResults) = False Then

                            MsgBox("Unable to load card database checking value from database.")

                            Exit Sub

                        End If

                        strReturn = Split(arrResults(0), "|")

                        ' A stored "0" produces the "Enable" label, the same polarity as the door
                        ' sensor.
                        If strReturn(0) = "0" Then

                            strSettingStatus = "Enable Card Database Checking "

                        Else

                            strSettingStatus = "Disable Card Database Checking "

                        End If

                        If strStatus = "TO" Then

                            strStatus = strSettingStatus & "Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = strSettingStatus & "Successful"

                        End If

                        ' The extra column starts at position 19, earlier than the 22 used by CPR
                        ' and CP2.
                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System, Trim(Mid(Transaction, 19)))


                    End If

                ' The label comes from the stored CardPIN column.
                Case "CPE"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strSQL = "SELECT CardPIN FROM Reader WHERE UnitNo = '" & strDeviceCode & "'"

                        If clsDB.ExecuteSQLQuery(strSQL, arrResults) = False Then

                            MsgBox("Unable to load Card PIN from database.")

                            Exit Sub

                        End If

                        strReturn = Split(arrResults(0), "|")

                        ' A stored "0" produces "Disable" here, the opposite polarity to CCX and
                        ' CDX.
                        If strReturn(0) = "0" Then

                            strSettingStatus = "Disable Card PIN "

                        Else

                            strSettingStatus = "Enable Card PIN "

                        End If

                        If strStatus = "TO" Then

                            strStatus = strSettingStatus & "Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = strSettingStatus & "Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If


                ' Plain acknowledgement. The text always says "Disable", whatever setting was
                ' sent.
                Case "TPZ" 'Pin Enabled/Disable Timezone

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Pin Disable Timezone Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Pin Disable Timezone Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If


                ' Plain acknowledgement of the customer code setting send.
                Case "SCC" 'Customer Code Setting Send

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Customer Code Setting Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Customer Code Setting Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of setting PIN-only mode.
                Case "CPA"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Set Pin Only Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Set Pin Only Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of clearing all PINs.
                Case "CPX"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Clear All Pin Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Clear All Pin Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of an unlock timezone send.
                Case "TUZ"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Unlock Timezone Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Unlock Timezone Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' The label comes from the stored Enable_ATZLR column for this reader.
                Case "CUE"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strSQL = "SELECT Enable_ATZLR FROM Reader WHERE UnitNo = '" & strDeviceCode & "'"

                        If clsDB.ExecuteSQLQuery(strSQL, arrResults) = False Then

                            MsgBox("Unable to load auto timezone lock release value from database.")

                            Exit Sub

                        End If

                        strReturn = Split(arrResults(0), "|")

                        ' A stored "0" produces "Disable", the same polarity as CPE.
                        If strReturn(0) = "0" Then
                            strSettingStatus = "Disable Unlock Timezone "
                        Else
                            strSettingStatus = "Enable Unlock Timezone "
                        End If

                        If strStatus = "TO" Then

                            strStatus = strSettingStatus & "Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = strSettingStatus & "Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If


                ' Plain acknowledgement of an event output command.
                Case "CEO"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Event Output Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Event Output Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' A 47-length reply handled like the plain acknowledgements, with one extra
                ' column.
                Case "SSC"

                    If Transaction.Length = 47 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Security Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Security Send Successful"

                        End If

                        ' The reply carries the padded user after the time, as in CCX; the text from
                        ' position 19, trimmed, goes to the extra column.
                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System, Trim(Mid(Transaction, 19)))


                    End If

                ' Plain acknowledgement of a keypad type send.
                Case "SKP"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Keypad type Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Keypad type Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a timer send.
                Case "TTM"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Timer Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Timer Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a new timezone send.
                Case "TTN"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "New Timezone Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "New Timezone Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a lift floor zone send.
                Case "LFZ"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Lift Floor Zone Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Lift Floor Zone Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a lift floor selection send.
                Case "LFS"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Lift Floor Selection Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Lift Floor Selection Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of resetting anti-passback for all cards.
                Case "CAP"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Reset All Cards Anti-Passback Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Reset All Cards Anti-Passback Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If


                ' The label comes from the stored EnPBTZ column for this reader.
                Case "PET"

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        strSQL = "SELECT EnPBTZ FROM Reader WHERE UnitNo = '" & strDeviceCode & "'"

                        If clsDB.ExecuteSQLQuery(strSQL, arrResults) = False Then

                            MsgBox("Unable to load unlock push button timezone lock release value from database.")

                            Exit Sub

                        End If

                        strReturn = Split(arrResults(0), "|")

                        ' A stored "0" produces "Disable", the same polarity as CPE and CUE.
                        If strReturn(0) = "0" Then
                            strSettingStatus = "Disable Push Button "
                        Else
                            strSettingStatus = "Enable Push Button "
                        End If

                        If strStatus = "TO" Then

                            strStatus = strSettingStatus & "Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = strSettingStatus & "Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' Plain acknowledgement of a push button timezone send.
                Case "PTZ" 'Enable/Disable pushbutton timezone

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Push Button Timezone Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Push Button Timezone Send Successful"

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)


                    End If

                ' This is the only device branch with no length test, so a frame of any size
                ' carrying this code reaches ProcessTransaction.
                Case "DRX"

                    strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                    strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                    ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                    ' Only "XX" gets fixed text. Any other status is displayed as returned.
                    If strStatus = "XX" Then

                        strStatus = "Data Corrupted"

                    End If

                    ' No card is parsed in this branch, so the card argument is still the cleared
                    ' value from the top.
                    DisplayTransaction(strDate, strTime, strCardNo, strStatus, strName, TxnCategory.System)


                ' Car-park frame. Nothing is displayed in the list; the two pipe-separated values
                ' go straight to fCPark.UpdatePB.
                Case "RCI"

                    Dim ParkNo As String
                    Dim DevNo As String
                    Dim Charact() As Char

                    ' For an "XCCRCI" frame, Substring(6) starts just after that prefix.
                    ' "XCCRCI12|3" gives "12|3" followed by the appended CR.
                    car = Transaction.Substring(6)

                    Charact = {"|"c}

                    ' Split string based on pipe
                    Dim words As String() = car.Split(Charact)

                    ' The second value keeps the appended CR, since splitting on the pipe does not
                    ' remove it. A frame with no pipe makes words(1) raise an exception, which the
                    ' Catch logs.
                    ParkNo = words(0)
                    DevNo = words(1)

                    ' This is reached only when both values were found. It is the only branch that
                    ' does not convert the device code.
                    Call fCPark.UpdatePB(ParkNo, DevNo)

                ' The card-count reply is 25 characters plus the CR. Its own date and time replace
                ' whatever ProcessTransaction produced.
                Case "CCT"

                    If Transaction.Length = 26 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        ' This must come after ProcessTransaction so that these values are the
                        ' ones displayed. The date digits sit four places earlier than in ATP, at
                        ' 14-19, because the count occupies 10-13.
                        strDate = Mid(Transaction, 18, 2) & "/" & Mid(Transaction, 16, 2) & "/" & Mid(Date.Now.Year, 1, 2) & Mid(Transaction, 14, 2)

                        strTime = Mid(Transaction, 20, 2) & ":" & Mid(Transaction, 22, 2) & ":" & Mid(Transaction, 24, 2)

                        ' The four count characters are shown as received, with no hex conversion.
                        CardCount = Mid(Transaction, 10, 4)

                        If strStatus = "TO" Then

                            strStatus = "Device Card Count Send Time Out"

                        ElseIf strStatus = "OK" Then

                            ' Only an "OK" status shows the count. A "TO" shows fixed text, and
                            ' any other status is shown as returned.
                            strStatus = "Device Card Count : " & CardCount

                        End If

                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System)



                    End If

                ' A 22-length acknowledgement that also fills the extra column.
                Case "SUI" 'Individual Floor Selection Release Sent Status

                    If Transaction.Length = 22 Then

                        strDeviceCode = Convert.ToInt32(strDeviceCode, 16)

                        strDeviceCode = strDeviceCode.PadLeft(2, "0"c)

                        ProcessTransaction(Transaction, strDeviceCode, Mid(Transaction, 3, 2), strDate, strTime, strStatus, strName)

                        If strStatus = "TO" Then

                            strStatus = "Individual Floor Release Send Time Out"

                        ElseIf strStatus = "OK" Then

                            strStatus = "Individual Floor Release Send Successful"

                        End If

                        ' On a 22-length frame, position 19 onward is three characters plus the
                        ' appended CR, trimmed of spaces.
                        DisplayTransaction(strDate, strTime, "", strStatus, strName, TxnCategory.System, Trim(Mid(Transaction, 19)))


                    End If

                ' Catches the "XCC" frames whose code has no Case of its own. It also catches any
                ' other unknown code, which is ignored.
                Case Else

                    If Mid(Transaction, 1, 6) = "XCCKEY" Then

                        ' Everything from position 7 to the end goes into the form-level Key,
                        ' including the appended CR. The length argument only needs to reach the
                        ' end of the string.
                        Key = Mid(Transaction, 7, Transaction.Length)

                        ' The flag is raised after Key is stored, so code that checks the flag
                        ' finds Key already set.
                        RetrieveKey = True

                    ElseIf Mid(Transaction, 1, 6) = "XCCRXS" Then

                        ' A frame with this prefix reloads the device icons and shows no row.
                        LoadDeviceIcon()

                    End If

            End Select

        Catch Ex As Exception

            ' Every failure, such as a bad hex field, a short split or an empty query result, ends
            ' here. It is logged with this prefix and the method returns normally, so the caller
            ' never sees an exception.
            Call LOG.WriteErrLog(0, "frmMain - Update Transaction List : " & Ex.Message)

        Finally
            ' Runs on every path, including the Exit Sub after a failed query, so each call
            ' releases the database object it created.
            clsDB.Close()
        End Try

    End Sub

End Class
