Imports LogLib

Namespace CPA300

''' <summary>
''' Builds command strings only and does no I/O. Parameters are concatenated exactly as given, with
''' no length, range or digit checks, so callers must pass fields already padded to the widths shown
''' in each summary. A Nothing argument concatenates as an empty string.
''' </summary>
Public Class CPA300Lib
    Private MLog As LogLib = New LogLib

    ''' <summary>
    ''' Every command, with or without parameters, ends with this carriage return.
    ''' </summary>
    Private Const CR As Char = ChrW(&HD)

#Region "Protocol"

#Region "Generation"

    ''' <summary>
    ''' ColdStart Event
    '''     Reset all Database except Transaction
    '''     Delete User Table information (Setup, Time Zone, Card Database)
    '''     Compatible with firmware 8a +
    '''     Format: 1XS123456 (XX)
    '''     Expected: SCS
    ''' </summary>
    ''' <returns>1XS123456 (XX)</returns>
    ''' <remarks></remarks>
    Public Function ColdStart() As String
        Dim Cmd As String = ""
        ' The checksum covers only the parameter "123456", giving "35", so the full command is
        ' "1XS12345635" followed by CR.
        Dim CheckSum As String = GenCheckSum("123456")

        Cmd = "1XS123456" & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Set Date & Time
    '''     Format: 1DT050709193618 (XX)
    '''     Expected: TDT
    '''     Parameters: 050709193618 = DDMMYYHHMMSS
    ''' </summary>
    ''' <returns>1DT050709193618 (XX)</returns>
    ''' <remarks></remarks>
    Public Function SetDateTime(ByVal MDate As String, ByVal MTime As String) As String
        Dim Cmd As String = ""
        ' Date must come before time so that Param reads DDMMYYHHMMSS. For example, "050709" &
        ' "193618" gives "050709193618".
        Dim Param As String = MDate & MTime
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1DT" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Add One Card Event
    '''     Add Card information including Card No and Expired Date (YY/MM)
    '''     Format: 1AE1234567890 08 00 (XX)
    '''     Expected: CCA
    '''     Parameters: 1234567890 = Card No (10 digit)
    '''     Parameters: 08 00 = Expired Date YY(year) 00- 99 / MM(month) 00-12
    '''                 00 = start from 1 Jan 2000 & 12 = December
    ''' </summary>
    ''' <returns>1AE1234567890 08 00 (XX)</returns>
    ''' <remarks></remarks>
    Public Function AddCard(ByVal MCardNo As String, ByVal MExpDate As String) As String
        Dim Cmd As String = ""
        ' A literal "00" is always appended after MExpDate and is included in the checksum.
        ' MExpDate itself must already be in the YY/MM form described above.
        Dim Param As String = MCardNo & MExpDate & "00"
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1AE" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Delete One Card Event
    '''     Delete card by input card ID (1 card only)
    '''     Format: 1DC1234567890 (XX)
    '''     Expected: CCD
    '''     Parameters: 1234567890 = Card No (10 digit)
    ''' </summary>
    ''' <returns>1DC1234567890 (XX)</returns>
    ''' <remarks></remarks>
    Public Function DeleteCard(ByVal MCardNo As String) As String
        Dim Cmd As String = ""
        ' The card number must already be ten digits. Shorter input changes the field width
        ' without any error.
        Dim Param As String = MCardNo
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1DC" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Download All Card Event
    '''     Extract starting address of all card data
    '''     Format: 1OC12345 (XX)
    '''     Expected: CCR
    '''     Parameters: 12345 = Card No (start address)
    ''' </summary>
    ''' <returns>1OC12345 (XX)</returns>
    ''' <remarks></remarks>
    Public Function DownloadAllCard(ByVal MCardAddr As String) As String
        Dim Cmd As String = ""
        ' The start address is sent as given and must match the five-digit field the device
        ' expects.
        Dim Param As String = MCardAddr
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1OC" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Clear Card Database Event
    '''     Remove all card ID in device
    '''     Format: 1XC (XX)
    '''     Expected: CCC
    ''' </summary>
    ''' <returns>1XC (XX)</returns>
    ''' <remarks></remarks>
    Public Function ClearCardDatabase() As String
        ' Commands without parameters are sent as prefix plus CR only, with no checksum field.
        Dim Cmd As String = ""

        Cmd = "1XC" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Poll Transaction Event
    '''     Poll transaction code, date time and sub-event
    '''     Format: 1PT (XX)
    '''     Expected: ATP
    ''' </summary>
    ''' <returns>1PT (XX)</returns>
    ''' <remarks></remarks>
    Public Function PollTransaction() As String
        Dim Cmd As String = ""

        Cmd = "1PT" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Move Pointer Event
    '''     The pointer will move one data within the transaction and the buffer
    '''     Format: 1MP (XX)
    '''     Expected: APM
    ''' </summary>
    ''' <returns>1MP (XX)</returns>
    ''' <remarks></remarks>
    Public Function MovePointer() As String
        Dim Cmd As String = ""

        Cmd = "1MP" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Download Pointer Event
    '''     Download the current pointer information
    '''     Format: 1DP (XX)
    '''     Expected: APD
    ''' </summary>
    ''' <returns>1DP (XX)</returns>
    ''' <remarks></remarks>
    Public Function DownloadPointer() As String
        Dim Cmd As String = ""

        Cmd = "1DP" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Edit Pointer Event
    '''     Change address of Product / Consumer pointer
    '''     Format: 1EP03000200 (XX)
    '''     Expected: APE
    ''' </summary>
    ''' <param name="MProductPointer">Input XXXX form 0000-1023</param>
    ''' <param name="MConsumerPointer">Input XXXX form 0000-1023</param>
    ''' <returns>1EP03000200 (XX)</returns>
    ''' <remarks></remarks>
    Public Function EditPointer(ByVal MProductPointer As String, ByVal MConsumerPointer As String) As String
        Dim Cmd As String = ""
        ' Product pointer comes first and consumer pointer second, each as four digits, so Param
        ' is eight characters. For example, "0300" & "0200" gives "03000200".
        Dim Param As String = MProductPointer & MConsumerPointer
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1EP" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Download All Transaction Event
    '''     Download all data within the group of transactions
    '''     Work with Pointer Event: 1EP, 1MP, 1DP
    '''     Format: 1PA (XX)
    '''     Expected: ATA
    ''' </summary>
    ''' <returns>1PA (XX)</returns>
    ''' <remarks></remarks>
    Public Function DownloadAllTransaction() As String
        Dim Cmd As String = ""

        Cmd = "1PA" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Clear All Transaction Event
    '''     Remove all transactions
    '''     Format: 1XT (XX)
    '''     Expected: ATX
    ''' </summary>
    ''' <returns>1XT (XX)</returns>
    ''' <remarks></remarks>
    Public Function ClearAllTransaction() As String
        Dim Cmd As String = ""

        Cmd = "1XT" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Pulse Lock Release Event
    '''     Release Lock in pre-set release time
    '''     Format: 1LR (XX)
    '''     Expected: CPR
    ''' </summary>
    ''' <returns>1LR (XX)</returns>
    ''' <remarks></remarks>
    Public Function PulseLockRelease() As String
        Dim Cmd As String = ""

        Cmd = "1LR" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Edit Lock Release Time Event
    '''     Adjust the pulse length after input of request to exit or valid of card
    '''     Parameter: XXXX form 0001 - 9999
    '''     Format: 1RT0003 (XX)
    '''     Expected: TLT
    ''' </summary>
    ''' <param name="ReleaseTime">Input XXXX form 0001 - 9999</param>
    ''' <returns>1RT0003 (XX)</returns>
    ''' <remarks></remarks>
    Public Function EditLockReleaseTime(ByVal ReleaseTime As String) As String
        Dim Cmd As String = ""
        ' ReleaseTime is sent as given, so a value like "3" must be padded to "0003" by the caller
        ' to match the four-digit field.
        Dim Param As String = ReleaseTime
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1RT" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Enable APB Event
    '''     Turn On/Off APB (Anti-passback)
    '''     Parameters: 0 = Disable / 1 = Enable
    '''     Format: 1AP1 (XX)
    '''     Expected: CAU
    ''' </summary>
    ''' <param name="APBEnable">Choice "0" or "1"</param>
    ''' <returns>1AP1 (XX)</returns>
    ''' <remarks></remarks>
    Public Function EnableAPB(ByVal APBEnable As String) As String
        Dim Cmd As String = ""
        ' Expected to be a single character, "0" or "1". Any other text is still sent and
        ' checksummed.
        Dim Param As String = APBEnable
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1AP" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Reset All Card APB Event
    '''     Set APB state to "IN" state in all card
    '''     Format: 1AR (XX)
    '''     Expected: CAP
    ''' </summary>
    ''' <returns>1AR (XX)</returns>
    ''' <remarks></remarks>
    Public Function ResetAllCardAPB() As String
        Dim Cmd As String = ""

        Cmd = "1AR" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Get Device Information Event
    '''     Send device information to user
    '''     Format: 1IF (XX)
    '''     Expected: SDI
    '''     Sample: CPA300[CR]VER 2.0.02 (24/03/2009) 19:52:33[CR][CR]1357[CR][CR]
    ''' </summary>
    ''' <returns>1IF (XX)</returns>
    ''' <remarks></remarks>
    Public Function GetDeviceInformation() As String
        Dim Cmd As String = ""

        Cmd = "1IF" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Card APB Update Event
    '''     Change APB state
    '''     Parameters: 00 = Neutral / 01 = Valid IN / 02 = Valid OUT / 03 = Skip APB
    '''     Format: 1AU123456789000 (XX)
    '''     Expected: CAE
    ''' </summary>
    ''' <param name="UpdateType">Choice "00", "01", "02" or "03"
    ''' 00 = SINGLE_DOOR / 01 = ALLOTHER_DOOR / 02 = ALL_DOORS_HAS_APB / 03 = ALL_DOOR</param>
    ''' <returns>1AU123456789000 (XX)</returns>
    ''' <remarks></remarks>
    Public Function CardAPBUpdate(ByVal CardNo As String, ByVal UpdateType As APBUpdateType) As String
        Dim Cmd As String = ""
        Dim Param As String = ""
        Dim CheckSum As String = ""
        Dim TmpSendType As String = ""

        Select Case UpdateType
            Case APBUpdateType.SINGLE_DOOR
                TmpSendType = "00"
            Case APBUpdateType.ALLOTHER_DOOR
                TmpSendType = "01"
            Case APBUpdateType.ALL_DOORS_HAS_APB
                TmpSendType = "02"
            Case APBUpdateType.ALL_DOOR
                TmpSendType = "03"
        End Select

        ' If UpdateType is not one of the four enum members, TmpSendType stays "" and Param is
        ' CardNo alone, with the checksum taken over that.
        Param = CardNo & TmpSendType
        CheckSum = GenCheckSum(Param)

        Cmd = "1AU" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Card Database Use Event
    '''     Turn On/Off Card Database
    '''     Parameters: 0 = Card Database Off / 1 = Card Database On
    '''     Format: 1CD1 (XX)
    '''     Expected: CCX
    ''' </summary>
    ''' <param name="Use">Choice "0" or "1"</param>
    ''' <returns>1CD1 (XX)</returns>
    ''' <remarks></remarks>
    Public Function CardDatabaseUse(ByVal Use As String) As String
        Dim Cmd As String = ""
        Dim Param As String = Use
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1CD" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Set Customer Code Event
    '''     Cards with Customer Code can gain access to the device
    '''     Parameter: 0 = Don't require card with Customer Code / 1 = Require card with matched Customer Code
    '''     Format: 1FC05008811234 (XX)
    '''     Expected: SCC
    ''' </summary>
    ''' <param name="SetNo">Choice "0" or "1"</param>
    ''' <param name="CustomerCode">0500881</param>
    ''' <returns>1FC05008811234 (XX)</returns>
    ''' <remarks></remarks>
    Public Function SetCustomerCode(ByVal SetNo As String, ByVal CustomerCode As String) As String
        Dim Cmd As String = ""
        ' SetNo is the single-character flag and comes before the customer code. For example, "0"
        ' & "0500881" gives "00500881".
        Dim Param As String = SetNo & CustomerCode
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1FC" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Security Enable Event
    '''     Cards can arm/disarm security, no matter where the user has input the card
    '''     Parameter: 0 = Security Enable OFF / 1 = Security Enable ON
    '''     Format: 1SC1 (XX)
    '''     Expected: SSC
    ''' </summary>
    ''' <param name="Enable">Choice "0" or "1"</param>
    ''' <returns>1SC1 (XX)</returns>
    ''' <remarks></remarks>
    Public Function SecurityEnable(ByVal Enable As String) As String
        Dim Cmd As String = ""
        Dim Param As String = Enable
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1SC" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Pulse Lock Release 2 Event
    '''     IOB relay will be activated when lock release upon valid card input/exit pulse
    '''     Format: 1L2 (XX)
    '''     Expected: CP2
    ''' </summary>
    ''' <returns>1L2 (XX)</returns>
    ''' <remarks></remarks>
    Public Function PulseLockRelease2() As String
        Dim Cmd As String = ""

        Cmd = "1L2" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Enable IOB Relay Event
    '''     Active/ no reaction for IOB Relay when lock release
    '''     Parameter: 0 = Disable / 1 = Enable
    '''     Format: 1OP1 (XX)
    '''     Expected: CIA
    ''' </summary>
    ''' <param name="RelayActive">Choice "0" or "1"</param>
    ''' <returns>1OP1 (XX)</returns>
    ''' <remarks></remarks>
    Public Function EnableIOBRelay(ByVal RelayActive As String) As String
        Dim Cmd As String = ""
        Dim Param As String = RelayActive
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1OP" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Get Card Count Event
    '''     ‘1’ will be sent to IOB once a card is added
    '''     ‘#’ will be sent to IOB once adding card is time-up
    '''     ‘0’ will be sent to IOB once all cards are cleared
    '''     Format: 1TC (XX)
    '''     Expected: CCT
    ''' </summary>
    ''' <returns>1TC (XX)</returns>
    ''' <remarks></remarks>
    Public Function GetCardCount() As String
        Dim Cmd As String = ""

        Cmd = "1TC" & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Set Card Format Event
    '''     Lock can take Weigand-26, 34 or 40-bit card input from external reader
    '''     Format: 1CF1625(10)(01) (XX)
    '''     Expected: CFT
    ''' </summary>
    ''' <param name="MaxBit">Input XX from 00-34</param>
    ''' <param name="OffSet">Input XX from 00-32</param>
    ''' <param name="Length">Input XX from 00-20</param>
    ''' <param name="CustomerCodeOffset">When CustomerCodeOffset ‘00’ : ‘00’ for valid card input
    ''' 
    '''                                                 "When Customer Code ‘00’ : ‘01’ for valid 
    '''                                                  card input</param>
    ''' <returns>1CF1625(10)(01) (XX)</returns>
    ''' <remarks></remarks>
    Public Function SetCardFormat(ByVal MaxBit As String, ByVal OffSet As String, ByVal Length As String, ByVal CustomerCodeOffset As String) As String
        Dim Cmd As String = ""
        ' The four two-digit fields are joined in this order: MaxBit, OffSet, Length,
        ' CustomerCodeOffset.
        Dim Param As String = MaxBit & OffSet & Length & CustomerCodeOffset
        Dim CheckSum As String = GenCheckSum(Param)

        Cmd = "1CF" & Param & CheckSum & CR

        Return Cmd
    End Function

    ''' <summary>
    ''' Group APB Update Event
    '''     Change Group APB status, Exit Button (click) / IOB Relay activated / Door open & close
    '''     Format: 1GA123451234567890 00 (XX)
    '''     Expected CAG
    ''' </summary>
    ''' <param name="GroupDevUNo">Input XXXX form "0000"-"9999"</param>
    ''' <param name="CardNo">Input XXXXXXXXXX form "0000000000"-"9999999999"</param>
    ''' <param name="UpdateType">00 = SINGLE_DOOR / 01 = ALLOTHER_DOOR / 02 = ALL_DOORS_HAS_APB / 03 = ALL_DOOR</param>
    ''' <returns>1GA123451234567890 00 (XX)</returns>
    ''' <remarks></remarks>
    Public Function GroupAPBUpdate(ByVal GroupDevUNo As String, ByVal CardNo As String, ByVal UpdateType As APBUpdateType) As String
        Dim Cmd As String = ""
        Dim Param As String = ""
        Dim CheckSum As String = ""
        Dim TmpSendType As String = ""

        ' The enum's numeric value is not used directly; each member maps explicitly to its
        ' two-digit text.
        Select Case UpdateType
            Case APBUpdateType.SINGLE_DOOR
                TmpSendType = "00"
            Case APBUpdateType.ALLOTHER_DOOR
                TmpSendType = "01"
            Case APBUpdateType.ALL_DOORS_HAS_APB
                TmpSendType = "02"
            Case APBUpdateType.ALL_DOOR
                TmpSendType = "03"
        End Select

        ' Field order is group device number, then card number, then update type. An UpdateType
        ' outside the enum leaves the type field empty, as in CardAPBUpdate.
        Param = GroupDevUNo & CardNo & TmpSendType
        CheckSum = GenCheckSum(Param)

        Cmd = "1GA" & Param & CheckSum & CR

        Return Cmd
    End Function

#End Region

#Region "Exchange"

    ''' <summary>
    ''' Generate the expected reply code of a CPA300 command (MAIS Protocol)
    ''' </summary>
    ''' <param name="Protocol"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GenerateWELBETRAProtocol(ByVal Protocol As String) As String
        ' Takes only the three-character command prefix (e.g. "1AE"), not a full command string.
        ' Matching is exact, and any unknown prefix returns "".
        Dim TmpProtocol As String = ""

        Select Case Protocol
            Case "1XS"
                TmpProtocol = "SCS"
            Case "1DT"
                TmpProtocol = "TDT"
            Case "1AE"
                TmpProtocol = "CCA"
            Case "1DC"
                TmpProtocol = "CCD"
            Case "1OC"
                TmpProtocol = "CCR"
            Case "1XC"
                TmpProtocol = "CCC"
            Case "1PT"
                TmpProtocol = "ATP"
            Case "1MP"
                TmpProtocol = "APM"
            Case "1DP"
                TmpProtocol = "APD"
            Case "1EP"
                TmpProtocol = "APE"
            Case "1PA"
                TmpProtocol = "ATA"
            Case "1XT"
                TmpProtocol = "ATX"
            Case "1LR"
                TmpProtocol = "CPR"
            Case "1RT"
                TmpProtocol = "TLT"
            Case "1AP"
                TmpProtocol = "CAU"
            Case "1AR"
                TmpProtocol = "CAP"
            Case "1IF"
                TmpProtocol = "SDI"
            Case "1AU"
                TmpProtocol = "CAE"
            Case "1EO"
                TmpProtocol = "SSE"
            Case "1FU"
                TmpProtocol = "SSF"
            Case "1CD"
                TmpProtocol = "CCX"
            Case "1FC"
                TmpProtocol = "SCC"
            Case "1SC"
                TmpProtocol = "SSC"
            Case "1L2"
                TmpProtocol = "CP2"
            Case "1OP"
                TmpProtocol = "CIA"
            Case "1TC"
                TmpProtocol = "CCT"
            Case "1CF"
                TmpProtocol = "CFT"
            Case "1GA"
                TmpProtocol = "CAG"
            Case Else
                TmpProtocol = ""
        End Select

        Return TmpProtocol
    End Function

    ''' <summary>
    ''' Generate the transaction code to description
    ''' </summary>
    ''' <param name="TransactionCode">Transaction Code</param>
    ''' <returns>Transaction Code Description</returns>
    ''' <remarks></remarks>
    Public Function GetTransactionCodeDescription(ByVal TransactionCode As String) As String
        ' Matching is exact text, so "01" or " 1" falls to "Invalid Transaction", as does any code
        ' from 30 to 98. "99" maps to "Default".
        Dim TmpCode As String = ""

        Select Case TransactionCode
            Case "1"
                TmpCode = "Valid IN"
            Case "2"
                TmpCode = "Valid OUT"
            Case "3"
                TmpCode = "Invalid IN"
            Case "4"
                TmpCode = "Invalid OUT"
            Case "5"
                TmpCode = "Valid PIN"
            Case "6"
                TmpCode = "Invalid PIN"
            Case "7"
                TmpCode = "Door Forced Open Alarm"
            Case "8"
                TmpCode = "Door Left Open Alarm"
            Case "9"
                TmpCode = "Push Button"
            Case "10"
                TmpCode = "Buffer Overwrite"
            Case "11"
                TmpCode = "Add Card"
            Case "12"
                TmpCode = "Delete Card"
            Case "13"
                TmpCode = "Reset"
            Case "14"
                TmpCode = "Cold Start"
            Case "15"
                TmpCode = "Wrong Timezone"
            Case "16"
                TmpCode = "Anti-passback Error"
            Case "17"
                TmpCode = "Wrong Customer Code"
            Case "18"
                TmpCode = "Error Read"
            Case "19"
                TmpCode = "Zone Alarm"
            Case "20"
                TmpCode = "Duress Alarm"
            Case "21"
                TmpCode = "Security ON"
            Case "22"
                TmpCode = "Security OFF"
            Case "23"
                TmpCode = "Interlock"
            Case "24"
                TmpCode = "Zone 2 Alarm"
            Case "25"
                TmpCode = "AC Failed"
            Case "26"
                TmpCode = "AC Back"
            Case "27"
                TmpCode = "Card Expired"
            Case "28"
                TmpCode = "Card Database Off - Valid IN"
            Case "29"
                TmpCode = "Card Database Off - Valid OUT"
            Case "99"
                TmpCode = "Default"
            Case Else
                TmpCode = "Invalid Transaction"
        End Select

        Return TmpCode
    End Function

#End Region

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Numeric values mirror the reply codes 00–03, but the builders convert through explicit
    ''' Select Case mappings rather than these numbers.
    ''' </summary>
    Public Enum APBUpdateType
        SINGLE_DOOR = 0
        ALLOTHER_DOOR = 1
        ALL_DOORS_HAS_APB = 2
        ALL_DOOR = 3
    End Enum

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Computes the two-character checksum sent after the parameters. It adds the character code of
    ''' every parameter character, keeps the sum modulo 256, and writes it as uppercase hex padded
    ''' to two digits. For "123456" the codes are 49+50+51+52+53+54 = 309, and 309 Mod 256 = 53 =
    ''' &amp;H35, giving "35". The three-character command prefix and the trailing CR are never part
    ''' of the sum.
    ''' </summary>
    Private Function GenCheckSum(ByVal Data As String) As String
        Dim Result As String = ""

        Try
            Dim TmpInt As Integer = 0
            Dim X As Integer = 0

            ' An empty Data skips the loop and yields "00". A Nothing Data throws on .Length, and
            ' that exception is logged and rethrown to the caller.
            For X = 1 To Data.Length
                TmpInt += Asc(Mid$(Data, X, 1))
            Next

            Dim TmpCheckSum As String = Hex(TmpInt Mod 256)

            ' Hex gives one digit for values below 16 (10 gives "A"), so a leading zero keeps the
            ' field at exactly two characters ("0A").
            If (TmpCheckSum.Length = 1) Then
                TmpCheckSum = "0" & TmpCheckSum
            End If

            Result = TmpCheckSum
        Catch ex As Exception
            ' The failure is written to the server log before being rethrown, so the caller still
            ' sees the exception.
            MLog.WriteLog(LogFileType.ServerLogFile, "<CPA300 - GenCheckSum: Error>" & ex.Message)

            Throw ex
        End Try

        Return Result
    End Function

#End Region

End Class

End Namespace
