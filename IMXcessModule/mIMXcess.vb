' Gathers the shared helpers of the card encoder program: audit code lookup, logging, text
' conversions and card operations. Every card call goes through the one LORVARENHotelAccV2
' instance in mIAcc and returns the library's integer status, which ErrorVal turns into a message,
' with 0 meaning success. Bit sets move between a 32-character string of 0s and 1s and a list such
' as "1, 3-4", and audit dates move between yyyyMMdd and dd-MMM-yyyy forms. Card serials go from
' hex to Wiegand 26-bit "site, card" text and then to a 20-bit number. Card types appear as
' integers, two-letter codes and display words, mapped by the functions near the end.
Imports System.Globalization
Imports EncryptionLib.cEncryption
Imports clsLogs

Module mIMXcess
    Private Const ConfigFile As String = "\IMXcessConfig.xml"
    Public AppPath As String
    ''' <summary>
    ''' Single library instance that every card wrapper below calls, so all card operations share
    ''' its state.
    ''' </summary>
    Private mIAcc As New LORVARENHotelAccV2
    ''' <summary>
    ''' Public logger; WriteLog and WriteErrorLog write through it, and the conversion functions log
    ''' their failures to it directly.
    ''' </summary>
    Public mLog As New clsLogs.clsLogs()
    Private mAccessCardType As LORVARENHotelAccV2.CardType

    Public CurrentLoginUser As String
    Public LockAuthorizationCode As String

#Region "Audit Trail Declaration"
    ''' <summary>
    ''' Explicit numeric codes that GetAuditCode does not handle: none of them equals an AuditCode
    ''' value, so passing one returns "".
    ''' </summary>
    Enum AuditCode_Login
        UserLogin_Successful = 11001
        UserLogin_Failed = 11002
        UserLogin_InvalidUser = 11003
        UserLogin_InvalidPassword = 11004
    End Enum

    ''' <summary>
    ''' Members take implicit values 0 to 29 in declaration order, and the trailing comments give
    ''' the text code GetAuditCode returns for each. Inserting a member shifts the number of every
    ''' member after it.
    ''' </summary>
    Enum AuditCode
        User_Login          'US001
        User_Logout         'US002
        User_Create         'US003
        User_Update         'US004
        User_Delete         'US005

        AccessRights_Create 'AR001
        AccessRights_Update 'AR002
        AccessRights_Delete 'AR003

        Option_Update       'OP001

        Building_Create     'ST001
        Building_Update     'ST002
        Building_Delete     'ST003
        Room_Create         'ST004
        Room_Update         'ST005
        Room_Delete         'ST006


        Timer_Update        'ST011
        Timezone_Update     'ST012
        DoorAcc_Update      'ST013
        FlrSelection_Update 'ST014
        FlrZone_Update      'ST015
        APB_Update          'ST016

        GuestCard     'CG001
        RecycleGuestCard     'CG002

        AuthorizeCard 'CM001
        InstallationCard 'CM002
        BlockCard 'CM003
        UnblockCard 'CM004
        UnblockAllCard 'CM005
        SecurityCard 'CM006
        RecycleMgmtCard 'CM007
    End Enum

    ''' <summary>
    ''' Takes the integer form of an AuditCode member, e.g. CInt(AuditCode.Room_Update), which is
    ''' 13, gives "ST005"; any number outside 0 to 29 gives "".
    ''' </summary>
    Function GetAuditCode(ByVal Code As Integer) As String
        Dim RetCode As String = ""

        Select Case Code
            'Users code
            Case AuditCode.User_Login
                RetCode = "US001"
            Case AuditCode.User_Logout
                RetCode = "US002"
            Case AuditCode.User_Create
                RetCode = "US003"
            Case AuditCode.User_Update
                RetCode = "US004"
            Case AuditCode.User_Delete
                RetCode = "US005"

                'Access Rights
            Case AuditCode.AccessRights_Create
                RetCode = "AR001"
            Case AuditCode.AccessRights_Update
                RetCode = "AR002"
            Case AuditCode.AccessRights_Delete
                RetCode = "AR003"

                'Options
            Case AuditCode.Option_Update
                RetCode = "OP001"

                'Structure
            Case AuditCode.Building_Create
                RetCode = "ST001"
            Case AuditCode.Building_Update
                RetCode = "ST002"
            Case AuditCode.Building_Delete
                RetCode = "ST003"
            Case AuditCode.Room_Create
                RetCode = "ST004"
            Case AuditCode.Room_Update
                RetCode = "ST005"
            Case AuditCode.Room_Delete
                RetCode = "ST006"

            Case AuditCode.Timer_Update
                RetCode = "ST011"
            Case AuditCode.Timezone_Update
                RetCode = "ST012"
            Case AuditCode.DoorAcc_Update
                RetCode = "ST013"
            Case AuditCode.FlrSelection_Update
                RetCode = "ST014"
            Case AuditCode.FlrZone_Update
                RetCode = "ST015"
            Case AuditCode.APB_Update
                RetCode = "ST016"

            Case AuditCode.GuestCard
                RetCode = "CG001"
            Case AuditCode.RecycleGuestCard
                RetCode = "CG002"

            Case AuditCode.AuthorizeCard
                RetCode = "CM001"
            Case AuditCode.InstallationCard
                RetCode = "CM002"
            Case AuditCode.BlockCard
                RetCode = "CM003"
            Case AuditCode.UnblockCard
                RetCode = "CM004"
            Case AuditCode.UnblockAllCard
                RetCode = "CM005"
            Case AuditCode.SecurityCard
                RetCode = "CM006"
            Case AuditCode.RecycleMgmtCard
                RetCode = "CM007"
        End Select

        Return RetCode
    End Function
#End Region

    'Log function
    Public Sub WriteLog(ByVal LogData As String)
        ' Prefixes the module name so these lines can be told apart in the message log.
        Call mLog.WriteMsgLog(0, "mIMXcess : " + LogData)
    End Sub

    Public Sub WriteErrorLog(ByVal ErrorLogData As String)
        ' Unlike WriteLog, passes the text on with no prefix.
        Call mLog.WriteErrLog(0, ErrorLogData)
    End Sub

    'Premium Card
    'Convert decimal value to 32 0s and 1s. Begin to count from right hand side

    Public Function ConvertValuesToBinary(ByVal Values As String) As String
        Dim cnt As Integer
        Dim sRetVal As String = ""
        ' Indexes 0 to 32, where index n is position n counted from the right of the result; the
        ' output loop reads only 32 down to 1.
        Dim bitValues(32) As Boolean
        Dim sValues As String()
        Dim sRange As String()
        Dim iFrom As Integer
        Dim iTo As Integer
        Dim bError As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        sValues = Split(Values, ",")
        bError = False
        Try
            For i = 0 To sValues.Length - 1     'Extract each number
                ' An item containing a dash is a range whose ends must both lie in 0 to 32. A
                ' range written high to low, such as 4-3, makes the For loop run zero times and
                ' sets nothing.
                If InStr(sValues(i), "-") > 0 Then
                    sRange = Split(sValues(i), "-")
                    ' Assigning the text pieces to Integer converts them implicitly; a piece that
                    ' is not a number throws, and the Catch then returns "".
                    iFrom = sRange(0)
                    iTo = sRange(1)

                    If ((iFrom < 0) Or (iFrom > 32)) Or ((iTo < 0) Or (iTo > 32)) Then
                        mLog.WriteErrLog(0, "modIMXcess - <ConvertValuesToBinary> Error : Index is out of bounds")
                        sRetVal = ""
                        ' An out-of-range item does not stop the loop, so later items are still
                        ' checked and logged, but the result stays "" because the output step is
                        ' skipped.
                        bError = True
                    Else
                        For k = iFrom To iTo
                            bitValues(k) = 1
                        Next

                    End If
                Else
                    ' A single number must be 1 to 32, a narrower limit than the range check,
                    ' which also admits 0.
                    If (sValues(i) < 1) Or (sValues(i) > 32) Then
                        mLog.WriteErrLog(0, "modIMXcess - <ConvertValuesToBinary> Error : Index is out of bounds")
                        sRetVal = ""
                        bError = True
                    Else
                        bitValues(sValues(i)) = 1
                    End If

                End If
            Next
        Catch ex As Exception
            mLog.WriteErrLog(0, "modIMXcess - <ConvertValuesToBinary> Error : " + ex.Message)
            sRetVal = ""
            bError = True
        End Try

        If Not bError Then
            ' Writes index 32 first and index 1 last, so position 1 is the rightmost character.
            ' Example: "1,3-4" sets 1, 3 and 4 and gives 28 zeros followed by "1101".
            For cnt = 32 To 1 Step -1
                If bitValues(cnt) Then
                    sRetVal = sRetVal + "1"
                Else
                    sRetVal = sRetVal + "0"
                End If
            Next


        End If

        Return sRetVal
    End Function


    ''' <summary>
    ''' Reverses ConvertValuesToBinary: lists the set positions, counting from 1 at the right, and
    ''' merges runs of consecutive positions into ranges.
    ''' </summary>
    Public Function ConvertBinaryToValues(ByVal BinaryValues As String) As String
        Dim cnt As Integer
        Dim sRetVal As String = ""
        Dim dVals As New ArrayList
        Dim sbin As String
        Dim dCnt As Integer
        Dim dNum As Integer
        Dim dBfr As String
        Try
            cnt = 0
            ' Reversing lets string index 0 stand for position 1; any character other than "1"
            ' counts as clear.
            sbin = StrReverse(BinaryValues)
            dBfr = ""
            'Check where the one is
            For cnt = 0 To sbin.Length - 1
                If sbin(cnt) = "1" Then
                    dVals.Add(cnt + 1)
                End If
            Next

            ' No set bit, including an empty input, gives "0".
            If dVals.Count = 0 Then
                sRetVal = "0"
            End If

            For cnt = 0 To dVals.Count - 1
                If cnt = 0 Then
                    sRetVal = dVals(cnt).ToString
                Else
                    ' A gap of 1 from the previous position extends the current run, whose end
                    ' waits in dBfr until a larger gap or the last item writes it out. Trace for
                    ' "1101": positions 1, 3 and 4 give "1", then "1, 3", then run end 4 at the
                    ' last item gives "1, 3-4".
                    dCnt = CInt(dVals(cnt)) - CInt(dVals(cnt - 1))
                    If dCnt = 1 Then
                        dBfr = dVals(cnt)
                        If cnt = dVals.Count - 1 Then
                            sRetVal = sRetVal + "-" + dBfr
                        End If
                    ElseIf dCnt > 1 Then
                        If dBfr <> "" Then
                            sRetVal = sRetVal + "-" + dBfr
                            dBfr = ""
                        End If
                        ' Items are joined with a comma and a space, while ConvertValuesToBinary
                        ' splits on the comma alone, so each later item reaches it with a leading
                        ' space.
                        sRetVal = sRetVal & ", " & dVals(cnt)
                    End If
                End If

                ' Processes pending window messages on every pass, so UI event handlers may run in
                ' the middle of this loop.
                Application.DoEvents()
            Next
        Catch ex As Exception
            ' On error the text built so far is returned, not "".
            mLog.WriteErrLog(0, "modIMXcess - <ConvertBinaryToValues> Error : " + ex.Message)
        End Try

        Return sRetVal
    End Function

    'System Audit Trial
    Public Function RetrieveDateWithFormat(ByVal DateToFormat As String) As String
        ' Expects yyyyMMdd text and gives dd-MMM-yyyy, e.g. month "03" becomes "Mar". The month
        ' digits convert implicitly to Integer for GetMonthName, so a non-numeric or over-12 month
        ' throws here, and "00" gives an empty month name.
        Return Mid$(DateToFormat, 7, 2) + "-" + GetMonthName(Mid$(DateToFormat, 5, 2)) + "-" + Mid$(DateToFormat, 1, 4)
    End Function


    Public Function RetrieveDateWithShortFormat(ByVal DateToFormat As String) As String
        ' Takes the same yyyyMMdd input and gives dd-MM-yy, keeping only the last two digits of
        ' the year.
        Return Mid$(DateToFormat, 7, 2) & "-" & Mid$(DateToFormat, 5, 2) & "-" & Mid$(DateToFormat, 3, 2)
    End Function

    Public Function RetrieveTimeWithFormat(ByVal TimeToFormat As String) As String
        ' Reads the first four characters as HHmm and gives HH:mm; anything after them is dropped.
        Return Mid$(TimeToFormat, 1, 2) & ":" & Mid$(TimeToFormat, 3, 2)
    End Function

    ''' <summary>
    ''' Reverses RetrieveDateWithFormat: reads the day from characters 1-2, the month name from 4-6
    ''' and the year from 8-11, then rebuilds yyyyMMdd. Month text not in the list gives "".
    ''' </summary>
    Public Function RestoreDateFormat(ByVal DateToRestore As String) As String
        Dim sRetVal As String

        Dim sDate As String
        Dim sYear As String
        Dim sMonth As String

        sDate = Mid$(DateToRestore, 1, 2)
        sYear = Mid$(DateToRestore, 8, 4)
        sMonth = Mid$(DateToRestore, 4, 3)

        sRetVal = sDate
        Select Case sMonth
            Case "Jan"
                sRetVal = sYear + "01" + sRetVal
            Case "Feb"
                sRetVal = sYear + "02" + sRetVal
            Case "Mar"
                sRetVal = sYear + "03" + sRetVal
            Case "Apr"
                sRetVal = sYear + "04" + sRetVal
            Case "May"
                sRetVal = sYear + "05" + sRetVal
            Case "Jun"
                sRetVal = sYear + "06" + sRetVal
            Case "Jul"
                sRetVal = sYear + "07" + sRetVal
            Case "Aug"
                sRetVal = sYear + "08" + sRetVal
            Case "Sep"
                sRetVal = sYear + "09" + sRetVal
            Case "Oct"
                sRetVal = sYear + "10" + sRetVal
            Case "Nov"
                sRetVal = sYear + "11" + sRetVal
            Case "Dec"
                sRetVal = sYear + "12" + sRetVal
            Case Else
                sRetVal = ""
        End Select

        Return sRetVal
    End Function

    Public Function RestoreTimeFormat(ByVal TimeToRestore As String) As String
        ' Reverses RetrieveTimeWithFormat by skipping the separator at character 3, so "HH:mm"
        ' becomes "HHmm".
        Return Mid$(TimeToRestore, 1, 2) + Mid$(TimeToRestore, 4, 2)
    End Function

    Public Function GetMonthName(ByVal MthValue As Integer) As String
        ' Index 0 is blank so that month numbers 1 to 12 index directly; 13 or more, or a negative
        ' value, throws.
        Dim sMth() As String = {"", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}

        Return sMth(MthValue)
    End Function

    'Card read indication
    Public Function RetrieveCardTypeDesc(ByVal CardType As String) As String
        ' Covers every two-letter code GetCardTypeCode produces except "C0", which gives
        ' "Unknown".
        Dim sRetVal As String = ""

        Select Case CardType
            Case "CA"
                sRetVal = "Authorization card"
            Case "CP"
                sRetVal = "Programming card"
            Case "CB"
                sRetVal = "Block card"
            Case "CU"
                sRetVal = "Unblock card"
            Case "CZ"
                sRetVal = "Unblock all card"
            Case "CG"
                sRetVal = "Guest card"
            Case "CS"
                sRetVal = "Security card"
            Case Else
                sRetVal = "Unknown"
        End Select

        Return sRetVal
    End Function

    'Card Facility Function
    Public Function Issue_AuthorizationCard(ByVal Existing_CustomerCode As String, ByVal New_CustomerCode As String) As Integer
        ' Every card-writing wrapper from here on passes the same trailing 14 and 0 to the library
        ' and returns its status unchanged; this one also passes a fixed "000000".
        Return mIAcc.ProgramCard_Authorization(Existing_CustomerCode, New_CustomerCode, "000000", 14, 0)
    End Function

    Public Function Issue_ProgrammingCard(ByVal CustomerCode As String, ByVal CurrentDate As String, ByVal CurrentTime As String, ByVal LockReleaseTime As String, ByVal Timer As String, ByVal Timezone As String) As Integer
        Return mIAcc.ProgramCard_Programming(CustomerCode, CurrentDate, CurrentTime, LockReleaseTime, Timer, Timezone, 14, 0)
    End Function

    Public Function Issue_SecurityCard(ByVal CustomerCode As String) As Integer
        Return mIAcc.ProgramCard_Security(CustomerCode, 14, 0)
    End Function

    Public Function Issue_BlockCard(ByVal CustomerCode As String, ByVal CardNoToBlock As String) As Integer
        Return mIAcc.ProgramCard_Block(CustomerCode, CardNoToBlock, 14, 0)
    End Function

    Public Function Issue_UnblockCard(ByVal CustomerCode As String, ByVal CardNoToUnblock As String) As Integer
        Return mIAcc.ProgramCard_Unblock(CustomerCode, CardNoToUnblock, 14, 0)
    End Function

    Public Function Issue_UnblockAllCard(ByVal CustomerCode As String) As Integer
        Return mIAcc.ProgramCard_UnblockAll(CustomerCode, 14, 0)
    End Function

    Public Function Issue_UserCard(ByVal CustomerCode As String, ByVal Card_ExpiryDate As String, ByVal Card_ExpiryTime As String, _
                                   ByVal PIN As String, ByVal FloorSelection As String, ByVal DoorAccessibility As String) As Integer
        Return mIAcc.ProgramCard_User(CustomerCode, Card_ExpiryDate, Card_ExpiryTime, PIN, FloorSelection, DoorAccessibility, 14, 0)
    End Function

    Public Function Issue_APB(ByVal AntiPassback As LORVARENHotelAccV2.APBType) As Integer
        Return mIAcc.ProgramCard_APB(AntiPassback, 14, 0)
    End Function

    ''' <summary>
    ''' Both ByRef arguments go straight through to the library call for it to fill.
    ''' </summary>
    Public Function RetrieveCardInformation(ByRef CardType As LORVARENHotelAccV2.CardType, ByRef CardInformation As String) As Integer
        Return mIAcc.RetrieveCardInfo(CardType, CardInformation, 14, 0)
    End Function

    Public Function ClearCardInformation() As Integer
        Return mIAcc.ClearCardInformation(14, 0)
    End Function

    ''' <summary>
    ''' Unlike the card wrappers above, this call and the next two pass only the trailing 0.
    ''' </summary>
    Public Function RetrieveCardNumber(ByRef CardNumber As String) As Integer
        Return mIAcc.RetrieveCardNo(CardNumber, 0)
    End Function

    Public Function IsCardInEncoder(ByRef CardNumber As String) As Integer
        Return mIAcc.CheckCardInEncoder(CardNumber, 0)
    End Function

    Public Function SoundBuzzer(ByVal NumberOfBuzzer As Integer) As Integer
        Return mIAcc.SoundBuzzer(NumberOfBuzzer, 0)
    End Function

    Public Function IsCardEmpty(ByRef Empty As Boolean) As Integer
        Dim Rtn As Integer
        Dim CardNo As String = ""
        Dim CardType As LORVARENHotelAccV2.CardType

        ' After a successful read, a card type of 0 means empty. On any nonzero status Empty keeps
        ' whatever value the caller passed in, so callers must test the returned status first.
        Rtn = mIAcc.RetrieveCardInfo(CardType, CardNo, 14, 0)
        If Rtn = 0 Then
            If CardType = 0 Then
                Empty = True
            Else
                Empty = False
            End If
        Else
            Dim ErrMsg As String = ""
            ErrMsg = ErrorVal(Rtn)
        End If

        Return Rtn
    End Function

    ''' <summary>
    ''' Values 0 to 7 in declaration order; GetCardTypeString and GetCardTypeNumber use this
    ''' numbering.
    ''' </summary>
    Enum CardTypeCode
        Empty
        Authorize
        Programming
        Block
        Unblock
        UnblockAll
        Guest
        Security
    End Enum
    ''' <summary>
    ''' Uses its own numbering, not CardTypeCode: here 3 is "CS" and 4 to 7 are "CB", "CU", "CZ" and
    ''' "CG", whereas CardTypeCode puts Block at 3 and Security at 7. So
    ''' GetCardTypeNumber(GetCardTypeCode(n)) gives back n only for 0 to 2, and numbers outside 0 to
    ''' 7 give "".
    ''' </summary>
    Function GetCardTypeCode(ByVal Code As Integer) As String
        Dim RetCode As String = ""

        Select Case Code
            Case 0
                RetCode = "C0"
            Case 1
                RetCode = "CA"
            Case 2
                RetCode = "CP"
            Case 3
                RetCode = "CS"
            Case 4
                RetCode = "CB"
            Case 5
                RetCode = "CU"
            Case 6
                RetCode = "CZ"
            Case 7
                RetCode = "CG"
        End Select

        Return RetCode
    End Function

    ''' <summary>
    ''' Display words for CardTypeCode values; Programming is shown as "Installation", and numbers
    ''' not listed give "".
    ''' </summary>
    Function GetCardTypeString(ByVal Code As Integer) As String
        Dim RetStr As String = ""

        Select Case Code
            Case CardTypeCode.Empty
                RetStr = "Empty"
            Case CardTypeCode.Authorize
                RetStr = "Authorize"
            Case CardTypeCode.Programming
                RetStr = "Installation"
            Case CardTypeCode.Security
                RetStr = "Security"
            Case CardTypeCode.Block
                RetStr = "Block"
            Case CardTypeCode.Unblock
                RetStr = "Unblock"
            Case CardTypeCode.UnblockAll
                RetStr = "Unblock All"
            Case CardTypeCode.Guest
                RetStr = "Guest"
        End Select

        Return RetStr
    End Function

    ''' <summary>
    ''' Unrecognised text returns 0, the same as "C0", so an unknown code reads as Empty.
    ''' </summary>
    Function GetCardTypeNumber(ByVal CardType As String) As Integer
        Dim RetInt As Integer = 0

        Select Case CardType
            Case "C0"
                RetInt = CardTypeCode.Empty
            Case "CA"
                RetInt = CardTypeCode.Authorize
            Case "CP"
                RetInt = CardTypeCode.Programming
            Case "CB"
                RetInt = CardTypeCode.Block
            Case "CU"
                RetInt = CardTypeCode.Unblock
            Case "CZ"
                RetInt = CardTypeCode.UnblockAll
            Case "CG"
                RetInt = CardTypeCode.Guest
            Case "CS"
                RetInt = CardTypeCode.Security
        End Select

        Return RetInt
    End Function

    ''' <summary>
    ''' Takes a hex serial and returns "site, card" in decimal. Characters 3-4 become the site code
    ''' and characters 5-8 the card code. For example "0012AB34" gives "018, 043828". The callers'
    ''' Hex gives no leading zeros, so a shorter serial is padded to its eight digits first: "12AB34"
    ''' gives the same "018, 043828".
    ''' </summary>
    Public Function ConvertMifareToWiegand26(ByVal CardNo As String) As String
        Dim Rtn As String = ""
        Dim SiteCode As String
        Dim CardCode As String

        Try
            CardNo = CardNo.PadLeft(8, "0"c)
            ' Characters 1-2 and anything past the eighth are never read, so a longer serial
            ' counts only its third to eighth characters.
            SiteCode = String.Format("{0:000}", Long.Parse(Mid$(CardNo, 3, 2), System.Globalization.NumberStyles.HexNumber))
            CardCode = String.Format("{0:000000}", Long.Parse(Mid$(CardNo, 5, 4), System.Globalization.NumberStyles.HexNumber))

            Rtn = SiteCode + ", " + CardCode
        Catch ex As Exception
            ' Shows a message box, so call it only from the UI thread. Non-hex input ends up here
            ' and returns "".
            MsgBox("Convert Serial No <" + CardNo + "> to wiegand 26-bit card no. failed. Error : " + ex.Message, MsgBoxStyle.Exclamation, "")
            Call mLog.WriteErrLog(0, "mIMXcess - ConvertMifareToWiegand26() : " + ex.Message)
            Rtn = ""
        End Try

        Return Rtn
    End Function

    ''' <summary>
    ''' Packs the "site, card" text from ConvertMifareToWiegand26 into five hex digits, the low
    ''' digit of the site code followed by four card digits, and returns them as decimal text.
    ''' Example: "018, 043828" gives site hex "12", of which "2" is kept, and card hex "ab34", so
    ''' "2ab34", which is 174900.
    ''' </summary>
    Public Function ConvertWiegand26To20Bit(ByVal Wiegand26Cardno As String) As String
        Dim Array() As String
        Dim SiteCode As String
        Dim CardCode As String
        Dim HexStr As String
        Dim Code20bit As String

        ' There is no Try here: text without a comma, or parts that are not numbers, throw to the
        ' caller.
        Array = Wiegand26Cardno.Split(",")
        SiteCode = Convert.ToString(CInt(Array(0)), 16)
        CardCode = Convert.ToString(CInt(Array(1)), 16)
        ' Pads short card hex to four digits so the site digit lands in the fifth place, e.g. card
        ' 1 becomes "0001"; card codes above 65535 give five or more hex digits and a wider value.
        If CardCode.Length <> 6 Then CardCode = CardCode.PadLeft(4, "0")

        HexStr = ""
        ' Only the last hex digit of the site code is kept, so site 18 (hex 12) contributes 2, and
        ' sites 2 and 18 give the same result.
        If SiteCode.Length > 1 Then
            HexStr = SiteCode.Substring(SiteCode.Length - 1) + CardCode
        Else
            HexStr = SiteCode + CardCode
        End If

        ' Convert the hex string to decimal value
        Code20bit = Convert.ToInt32(HexStr, 16)

        ' Five hex digits reach at most 1048575. A seven-digit value loses its leading character,
        ' so 1048575 becomes "048575", and shorter values are zero-padded to six digits, so 1
        ' becomes "000001".
        If Code20bit.Length > 6 Then
            Code20bit = Code20bit.Substring(1)
        Else
            Code20bit = String.Format("{0:000000}", CInt(Code20bit))
        End If

        Return Code20bit
    End Function

    ''' <summary>
    ''' Turns a status returned by the library wrappers into text. Codes not listed fall to "Error :
    ''' Unknown", which is spaced differently from the "Error: Unknown" of code 19.
    ''' </summary>
    Public Function ErrorVal(ByVal ErrVal As Integer) As String
        Dim Rtn As String = ""

        Select Case ErrVal
            Case 0
                Rtn = "Successful"
            Case 1
                Rtn = "Error: Card not found. Please insert a card into the card encoder"
            Case 2
                Rtn = "Error: Checksum"
            Case 3
                Rtn = "Error: Value overflow"
            Case 4
                Rtn = "Error: Authentication"
            Case 5
                Rtn = "Error: Wrong Parity"
            Case 8
                Rtn = "Error: Wrong Serial Code"
            Case 10
                Rtn = "Error: Card Not Authenticated"
            Case 11
                Rtn = "Error: Receive Bit Error"
            Case 12
                Rtn = "Error: Receive Byte Error"
            Case 14
                Rtn = "Error: Transfer"
            Case 15
                Rtn = "Error: Write"
            Case 16
                Rtn = "Error: Increment"
            Case 17
                Rtn = "Error: Decrement"
            Case 18
                Rtn = "Error: Read"
            Case 19
                Rtn = "Error: Unknown"
            Case 20
                Rtn = "Invalid Card Type"
            Case 21
                Rtn = "Invalid Value"
            Case 30
                Rtn = "Error: Read Data"
            Case 255
                Rtn = "Communication Error"
            Case Else
                Rtn = "Error : Unknown"
        End Select

        Return Rtn
    End Function


End Module
