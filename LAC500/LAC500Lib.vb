#Region "Imports"
Imports LogLib
#End Region
'*******LAC500 Protocol Class*******
Namespace LAC500

Public Class LAC500Lib

#Region "Initializations"
    'Initializations 
    Dim MLog As New LogLib
    ''' <summary>
    ''' Every command built here ends in this carriage return. It is appended after the checksum and
    ''' is never counted in the checksum sum.
    ''' </summary>
    Const CR As Char = Chr(13)
    ''' <summary>
    ''' Holds only the most recently built command, and each builder overwrites it. GetCardCount,
    ''' SetCardFormat, AddCardExpiry and UnlockIndFloor return their command without writing it
    ''' here.
    ''' </summary>
    Dim ProtocolStr As String
#End Region

    'Command to initialize. DO NOT REMOVE!!!
    Public Function ColdStart() As String
        Dim CheckSum As String
        Dim Temp As String

        ' The payload is fixed, so this command never varies. The digit codes 49 to 54 sum to 309,
        ' and 309 Mod 256 = 53 = hex 35, giving "1XS12345635" followed by CR.
        Temp = "123456"
        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1XS" & Temp & CheckSum & CR
        ColdStart = ProtocolStr
    End Function

    Public Function SetDateTime(ByVal MDate As String, ByVal MTime As String) As String 'yy-mm-dd hh:nn:ss (example: 06-03-04 14:05:26 to set Date and Time)
        Dim CheckSum As String
        Dim Temp As String
        ' Date and time are joined with no separator. Any dashes, colons or spaces in the
        ' arguments are sent as they are and counted in the checksum.
        Temp = MDate & MTime

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1DT" & Temp & CheckSum & CR
        SetDateTime = ProtocolStr
    End Function

    Public Function SetTimezone(ByVal TimezoneSet As String, _
                                ByVal MDay As String, _
                                ByVal MStartTime As String, _
                                ByVal MEndTime As String) As String 'XX M HHMMHHMM (example: 01 1 11242124 to set Timezone 1 to 7 in the 11th:24th - 21st:24th hour  
        Dim CheckSum As String
        Dim Temp As String
        Temp = TimezoneSet & MDay & MStartTime & MEndTime

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1TZ" & Temp & CheckSum & CR
        SetTimezone = ProtocolStr  '1 to 8 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function AddCard(ByVal MCardNo As String, _
                            ByVal MPINCode As String, _
                            ByVal TimezoneSet As String, _
                            ByVal FloorZoneSet As String) As String 'XXXXXXXXXXX YYYYZZFF (example: 00131659686 050101FF to add Card Number: 00131659686, PIN Code: 05, Timezone Set No: 01, Floor Zone Set No: 01. Note that you can add Timezone and Floorzone only if Card Expiry is disabled)
        Dim CheckSum As String
        Dim Temp As String
        ' Fields are concatenated as given, with no padding or length check. The caller must
        ' supply each field at the exact width the controller expects, because a short field
        ' shifts every field after it.
        Temp = MCardNo & MPINCode & TimezoneSet & FloorZoneSet

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1AF" & Temp & CheckSum & CR
        AddCard = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function DeleteCard(ByVal MCardNo As String) As String 'XXXXXXXXXXX (example: Card No. to delete is 00131659861)
        Dim CheckSum As String
        Dim Temp As String
        ' The card number is passed straight through, so a Nothing card number reaches GenCheckSum
        ' as Nothing and raises an exception there. Functions that concatenate their fields turn
        ' Nothing into an empty field instead.
        Temp = MCardNo

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1DC" & Temp & CheckSum & CR
        DeleteCard = ProtocolStr '15 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function DownloadAllCard(ByVal MCardAddr As String) As String 'Download start from hi byte (example: 0809 to download from address 0809)  
        Dim CheckSum As String

        ' The checksum covers only the address, never the "1OC" prefix. The same holds for every
        ' command: only the payload is summed.
        CheckSum = GenCheckSum(MCardAddr)
        ProtocolStr = "1OC" + MCardAddr + CheckSum + CR
        DownloadAllCard = ProtocolStr  '15 real milliseconds to execute (tested using oscilloscope) 
    End Function

    ''' <summary>
    ''' Declared without a return type, so the caller receives the command string typed as Object.
    ''' PollTransaction, MovePointer and ClearAllTransaction behave the same way.
    ''' </summary>
    Public Function ClearCardDatabase() 'If you have written a lot of Card Numbers using 1CW (in other words, if your Card Number is very full) then 1XC request may exceed the maximum timeout (set the 1XC to be the last command you issue to the LAC500 Controller

        ' Commands with no payload carry no checksum. Only the command code and CR are sent.
        ProtocolStr = "1XC" & CR
        ClearCardDatabase = ProtocolStr  '4 SECONDS to execute (tested using oscilloscope) 
    End Function

    Public Function PollTransaction()  '(example: 1PT)

        ProtocolStr = "1PT" & CR
        PollTransaction = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function MovePointer()

        ProtocolStr = "1MP" & CR
        MovePointer = ProtocolStr '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function DownloadPointer() As String

        ProtocolStr = "1DP" & CR
        DownloadPointer = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function EditPointer(ByVal MProductPointer As String, _
                                ByVal MConsumerPointer As String) As String 'XXXXYYYY (example: 00234037 : For Product Transaction Pointer: 002, Configuration Pointer: 34037)
        Dim CheckSum As String
        Dim Temp As String
        Temp = MProductPointer & MConsumerPointer
        CheckSum = GenCheckSum(Temp)

        ProtocolStr = "1EP" & Temp & CheckSum & CR
        EditPointer = ProtocolStr  '92 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function DownloadAllTransacton() As String

        ProtocolStr = "1PA" & CR
        DownloadAllTransacton = ProtocolStr '15 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function ClearAllTransaction()

        ProtocolStr = "1XT" & CR
        ClearAllTransaction = ProtocolStr   '4 seconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetFloorReleaseTime(ByVal ReleaseTime As String) As String 'XX (example: 06 to set floor release time to in 6 seconds)
        Dim CheckSum As String
        Dim Temp As String
        Temp = ReleaseTime

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1RT" & Temp & CheckSum & CR
        SetFloorReleaseTime = ProtocolStr  '82 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function GetDeviceInformation() As String

        ProtocolStr = "1IF" & CR
        GetDeviceInformation = ProtocolStr '14 real milliseconds to execute (tested using oscilloscope) 
    End Function


    Public Function SetHoliday(ByVal HolidaySet As String, ByVal MDate As String) As String 'XX YYYYMMDD (example: 05 20060125 to set first 5 holidays (starting from 1 to 5 into 2006 holidays (Year 2006, Month 1 and Date 25 respectively)
        Dim CheckSum As String
        Dim Temp As String
        Temp = HolidaySet & MDate

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1HO" & Temp & CheckSum & CR
        SetHoliday = ProtocolStr '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function ClearAllTimezone() As String

        ProtocolStr = "1XZ" & CR
        ClearAllTimezone = ProtocolStr  '67 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function ClearHoliday() As String

        ProtocolStr = "1XH" & CR
        ClearHoliday = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function


    Public Function CardDatabaseUse(ByVal Use As String) As String 'X where X is 0, 1 or 4 (example: 1 to write card into 1st database to use) (0 = Default 1st database, 1 = 1st database, 4 = 2nd database)
        Dim CheckSum As String
        Dim Temp As String
        Temp = Use

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1CD" & Temp & CheckSum & CR
        CardDatabaseUse = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function


    Public Function SetCustomerCode(ByVal SetNo As String, _
                                    ByVal CustomerCode As String) As String 'XX YYYY (example: 02 0304 means Set 2 to Customer Code 0304)
        Dim CheckSum As String
        Dim Temp As String
        Temp = SetNo & CustomerCode

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1FC" & Temp & CheckSum & CR
        SetCustomerCode = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetTimer(ByVal TimerSetNo As String, _
                             ByVal TimerStart1 As String, _
                             ByVal TimerEnd1 As String, _
                             ByVal TimerStart2 As String, _
                             ByVal TimerEnd2 As String) As String 'XX HHMM HHMM HHMM HHMM (example: 11 0428 0624 1122 1333 means to Set 11 timer start4th(4:28am) hour to end at 6:24am hour.  Another time is start at 11:22am and end at 1:33pm)
        Dim CheckSum As String
        Dim Temp As String
        Temp = TimerSetNo & TimerStart1 & TimerEnd1 & TimerStart2 & TimerEnd2

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1TM" & Temp & CheckSum & CR
        SetTimer = ProtocolStr  '15 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetNewTimezone(ByVal TimezoneSetNo As String, _
                                   ByVal TimezoneDay As String) As String 'XX N (example: 01 1 to Set Timezone 1 to 1st Day, 02 2 to Set Timezone 2 to 2nd Day, and so forth until Timezone 7 to 7th Day)(1 = Monday, 2 = Tuesday, 3 = Wednesday, 4 = Thursday, 5 = Friday, 6 = Saturday, 7 = Sunday)
        Dim CheckSum As String
        Dim Temp As String
        Temp = TimezoneSetNo & TimezoneDay

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1ZT" & Temp & CheckSum & CR
        SetNewTimezone = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function


    Public Function SetFloorzone(ByVal FloorzoneSetNo As String, _
                                 ByVal FloorzoneDay As String) As String '(Refer to LAC 500 Current Design Table for more information.  Floorzone can be between 1 to 7 floors.  Each single floor is represented by bit.  Bit represents a floor from 1 to 7.  Right most bit represents 1st floor. The conversion table from decimal to bin to hex is as below.)
#Region "Sub:Conversion from decimal to bin to hex"
        '~!The following decimal to hex table is to ease the reading of codes which uses different sets of numerical sytem and not required for coding!~

        'Using Floor 1, 2 and 3
        'Decimal number is 7
        'Binary number is 00000111
        'Hex number is 07

        'Using Floor 1, 3 and 8
        'Decimal number is 133
        'Binary number is 10000101
        'Hex number is 85

#End Region
        '~!Required code to make code works correctly!~
        Dim CheckSum As String
        Dim Temp As String
        Temp = FloorzoneSetNo & FloorzoneDay

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1FZ" & Temp & CheckSum & CR
        SetFloorzone = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetFloorSelection(ByVal FloorSelectionSetNo As String, _
                                      ByVal Floor As String) As String '(Refer to LAC 500 Current Design Table for more information.  Floor is a ten digit bit.  Right most bit is for 1 floor and so forth until left most bit for 10 floors.)

        Dim CheckSum As String
        Dim Temp As String
        Temp = FloorSelectionSetNo & Floor

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1FS" & Temp & CheckSum & CR
        SetFloorSelection = ProtocolStr  '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetUnlockTimezone(ByVal Setno As String, _
                                      ByVal MStartTime As String, _
                                      ByVal MEndTime As String) As String 'XX HHMMHHMM (example: 04 03050808 to set start Unlock Timezone 4 only from 3:05am to 8:08am (date all remain the same as sent by 1TZ).  To clear this parameter (in other words, disable this Unlock Timezone 4), you can send: 040000000000.  Format for ending time is

        'Format for ending time is according to 24 hour clock
        'E.g: 12:01 am is set to 00 : 01 or 0001
        '     15:00 pm is set to 15 : 00 or 1500

        Dim CheckSum As String
        Dim Temp As String
        Temp = Setno & MStartTime & MEndTime

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1UZ" & Temp & CheckSum & CR
        SetUnlockTimezone = ProtocolStr '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetEnableUnlockTimezone(ByVal Enable As String) As String 'X (example: 1 to enable your Unlock Timezone if you have enabled Unlock Timezone using 1UZ protocol. Enable 0 to disable Unlock Timezone)
        Dim CheckSum As String
        Dim Temp As String
        Temp = Enable

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1UN" & Temp & CheckSum & CR
        SetEnableUnlockTimezone = ProtocolStr 'Wait 100 milliseconds after sending this command
    End Function

    Public Function GetCardCount() As String 'Wait 1 second (1,000 milliseconds) for reply for this command 1TC

        ' Not stored in ProtocolStr, which keeps whatever the previous call left there.
        GetCardCount = "1TC" & CR  '1000 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SecurityEnable(ByVal Enable As String) As String 'X (1 = ON, 0 = OFF) (example: 1 means to Turn On the Security Panel Zone).  Note that you MUST activate Security Panel to protect system from Zone 1 Alarm, Zone 2 Alarm, Interlock Alarm.

        Dim CheckSum As String
        Dim Temp As String
        Temp = Enable

        CheckSum = GenCheckSum(Temp)
        ProtocolStr = "1SC" & Temp & CheckSum & CR
        SecurityEnable = ProtocolStr '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function SetCardFormat(ByVal MaxBit As String, _
                                  ByVal OffSet As String, _
                                  ByVal Length As String, _
                                  ByVal CustomerCodeOffset As String) As String 'XX YY Z WW (example: 32 05 02 02 means Maximum Bit is 32, Offset 05, Length 2, Customer Code Start at 02)
        Dim CheckSum As String
        Dim Temp As String
        Temp = MaxBit & OffSet & Length & CustomerCodeOffset

        CheckSum = GenCheckSum(Temp)
        SetCardFormat = "1CF" & Temp & CheckSum & CR '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function AddCardExpiry(ByVal MCardNo As String, _
                                  ByVal MExpDate As String, _
                                  ByVal TimezoneSet As String, _
                                  ByVal FloorzoneSet As String) As String 'XXXXXXXXXXX YYYYMMDDZZFF (example: 0019080808 2006 0105 05 01 FF) to add Card Number: 00198080808, Expiry Date: 2006 05 05, Timezone Set No: 1, Floor Zone Set No: 01 respectively

        Dim CheckSum As String
        Dim Temp As String
        Temp = MCardNo & MExpDate & TimezoneSet & FloorzoneSet

        CheckSum = GenCheckSum(Temp)
        AddCardExpiry = "1AX" & Temp & CheckSum & CR '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

    Public Function UnlockIndFloor(ByVal UnlockFloor As String) As String 'XX decimal (1 to 0A) (example: To send floor unlock to Floor 1: 1UI01, to send floor unlock to Floor10: 1UI0A, to send floor unlock to Floor 5: 1UI05.  Reply is 5DO + 2 character CheckSum + CR

        Dim CheckSum As String
        Dim Temp As String
        Temp = UnlockFloor

        ' Floor 10 is sent as "0A": 48 + 65 = 113 = hex 71, so the command is "1UI0A71" followed
        ' by CR.
        CheckSum = GenCheckSum(Temp)
        UnlockIndFloor = "1UI" & Temp & CheckSum & CR '14 real milliseconds to execute (tested using oscilloscope) 
    End Function

#Region "Protocol Transalition "

    ''' <summary>
    ''' Maps a three-character command code to the prefix of the reply the controller sends back.
    ''' The match is exact and case-sensitive, so pass only the code, not a full built command with
    ''' payload, checksum and CR. Anything unmatched returns an empty string.
    ''' </summary>
    Public Function GenerateWELBETRAProtocol(ByVal Protocol As String) As String
        Dim ReplyPrefix As String = ""

        Select Case Protocol
            Case "1XS"
                ReplyPrefix = "SCS" '	Cold start reply	"SCS" & ack code 

            Case "1DT"
                ReplyPrefix = "TDT" '	Set date and time 	"TDT" & ack code 

            Case "1TZ"
                ReplyPrefix = "TTZ" '	Set timezone 	"TTZ" & ack code 

            Case "1AF"
                ReplyPrefix = "CCA" '	Add card 	"CCA" & card number & ack code 

            Case "1DC"
                ReplyPrefix = "CCD" '	Delete card 	"CCD" & ack code 

            Case "1OC"
                ReplyPrefix = "CCR" '	Read card & configuration pointer (Response to 1PT)	"CCR" & card no & ask code 

            Case "1XC"
                ReplyPrefix = "CCC" '	Clear card database 	"CCC" & ack code 

            Case "1PT"
                ReplyPrefix = "ATP" '	Poll for transaction 	"ATP" & transaction data & ack code 

            Case "1MP"
                ReplyPrefix = "APM" '	Move pointer 	"APM" & ack code 

            Case "1DP"
                ReplyPrefix = "APD" '	Download pointer 	"APD" & Transaction pointer(hex) 

            Case "1EP"
                ReplyPrefix = "APE" '	Edit pointer 	"APE" & ack code 

            Case "1PA"
                ReplyPrefix = "ATA" '	Poll history 	"ATA" & transaction data & ack code 

            Case "1XT"
                ReplyPrefix = "ATX" '	Clear transaction 	"ATX" & ack code 

            Case "1RT"
                ReplyPrefix = "LRT" '	Set door release time	"LRT" & ack code 

            Case "1IF"
                ReplyPrefix = "SDI" '	Get device type and firmware version number 	"SDI" & device type & firmware version number & ack code 

            ' 1EO and 1FU have reply mappings here, but no builder in this class produces them.
            Case "1EO"
                ReplyPrefix = "SSE" '	Controller service excited to debug mode 	"SSE" & ack code 

            Case "1FU"
                ReplyPrefix = "SSF" '	Release door 	"SSF" & ack code 

            Case "1HO"
                ReplyPrefix = "THO" '	Set holiday 	"THO" & ack code 

            Case "1XZ"
                ReplyPrefix = "TTX" '	Clear timezone 	"TTX" & ack code 

            Case "1XH"
                ReplyPrefix = "THX" '	Clear holiday 	"THX" & ack code 

            Case "1CD"
                ReplyPrefix = "CCX" '	Set card database to be used 	"CCX" & ack code 

            Case "1FC"
                ReplyPrefix = "SCC" '	Set customer code 	"SCC" & ack code 

            Case "1TM"
                ReplyPrefix = "TTM" '	Set timer 	"TTM" & ack code 

            Case "1SC"
                ReplyPrefix = "SSC" '	Set security on/off 	"SSC" & ack code 

            Case "1ZT"
                ReplyPrefix = "TTN" '	Set new timezone 	"TTN" & ack code 

            Case "1FZ"
                ReplyPrefix = "LFZ" '	Set floorzone 	"LFZ" & timezone no & floorzone & ack code 

            Case "1FS"
                ReplyPrefix = "LFS" '	Set floor selection 	"LFS" & floor selection & ack code 

            Case "1UZ"
                ReplyPrefix = "TUZ" '	Set/Clear unlock timezone 	"TUZ" & ack code 

            Case "1UN"
                ReplyPrefix = "CUE" '	Enable/disable unlock timezone 	"CUE" & ack code 

            Case "1TC"
                ReplyPrefix = "CCT" '	Get card count 	"CCT" & card count & database no 

            Case "1CF"
                ReplyPrefix = "CFT" '	Set card format 	"CFT" & ack code 

            Case "1AX"
                ReplyPrefix = "CAX" '	Add card & its expiry date	"CAX" & card number & expiry date & ack code 

            Case "1UI"
                ReplyPrefix = "SUI" 'Enable controller to unlock door at particular floor 


            Case Else
                ReplyPrefix = ""
        End Select

        Return ReplyPrefix
    End Function

    Public Function GetTransactionCodeDescription(ByVal TransactionCode As String) As String
        Dim Description As String = ""

        ' Matches the decimal text exactly. "7" gives the door-forced alarm, but "07" or " 7" fall
        ' through to "Invalid Transaction", as do the unassigned codes 30 to 98.
        Select Case TransactionCode
        Case "1"
            Description = "Valid IN"
        Case "2"
            Description = "Valid OUT"
        Case "3"
            Description = "Invalid IN"
        Case "4"
            Description = "Invalid OUT"
        Case "5"
            Description = "Valid PIN"
        Case "6"
            Description = "Invalid PIN"
        Case "7"
            Description = "Door Forced Open Alarm"
        Case "8"
            Description = "Door Left Open Alarm"
        Case "9"
            Description = "Push Button"
        Case "10"
            Description = "Buffer Overwrite"
        Case "11"
            Description = "Add Card"
        Case "12"
            Description = "Delete Card"
        Case "13"
            Description = "Reset"
        Case "14"
            Description = "Cold Start"
        Case "15"
            Description = "Wrong Timezone"
        Case "16"
            Description = "Anti-passback Error"
        Case "17"
            Description = "Wrong Customer Code"
        Case "18"
            Description = "Error Read"
        Case "19"
            Description = "Zone Alarm"
        Case "20"
            Description = "Duress Alarm"
        Case "21"
            Description = "Security ON"
        Case "22"
            Description = "Security OFF"
        Case "23"
            Description = "Interlock"
        Case "24"
            Description = "Zone 2 Alarm"
        Case "25"
            Description = "AC Failed"
        Case "26"
            Description = "AC Back"
        Case "27"
            Description = "Card Expired"
        Case "28"
            Description = "Card Database Off - Valid IN"
        Case "29"
            Description = "Card Database Off - Valid OUT"
        Case "99"
            Description = "Default"
        Case Else
            Description = "Invalid Transaction"
        End Select

        Return Description
    End Function

#End Region

#Region "Functions"
    ''' <summary>
    ''' Adds the character code of every character in Data, keeps the sum Mod 256 and returns it as
    ''' two uppercase hex digits. For example, "06" gives 48 + 54 = 102 = hex 66, so "66". An empty
    ''' string gives "00".
    ''' </summary>
    Private Function GenCheckSum(ByVal Data As String) As String
        Dim sChecksum As String = ""
        Dim lSum As Integer 'To be declared as Long as there is a possibility longer that 2 bytes
        Dim I As Integer 'Counter
        Dim StrChecks As String

        Try
            lSum = 0
            I = 0

            For I = 1 To Data.Length
                ' For digits and uppercase letters Asc returns the ASCII code, e.g. 48 for "0" and
                ' 65 for "A".
                lSum = lSum + Asc(Mid(Data, I, 1))
            Next

            ' Mod 256 keeps the value between 0 and 255, so Hex returns one or two digits and
            ' never more.
            StrChecks = Hex(lSum Mod 256)

            ' Single-digit results are padded so the checksum is always two characters. For
            ' example, a sum of 266 gives 10, Hex "A", sent as "0A".
            If StrChecks.Length = 1 Then
                StrChecks = "0" & StrChecks
            End If
            sChecksum = StrChecks

        Catch ex As Exception
            ' Any failure, such as Data being Nothing, is written to the error log and then
            ' rethrown, so the calling builder returns no command.
            MLog.WriteLog(LogFileType.ERROR_LOG, "<CPA300 - GenCheckSum: Error>" & ex.Message)
            Throw ex

        End Try

        Return sChecksum
    End Function

#End Region
End Class

End Namespace
'***End of Defined Protocol***
