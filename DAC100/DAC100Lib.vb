Namespace DAC100

''' <summary>
''' Builds controller command strings as "1", a two-letter command, the data, a two-digit hex
''' checksum of the data only, and a carriage return. Commands that take no data carry no checksum.
''' </summary>
Public Class DAC100Lib
    ''' <summary>
    ''' CardAPBUpdate sends each value as the two-digit code "00" to "03".
    ''' </summary>
    Public Enum APBUpdateType
        NoChange = 0
        SetAPB = 1
        ResetAPB = 2
        DisableCard = 3
    End Enum

    Private MLog As New LogLib
    Private Const CR As Char = ChrW(13)
    ''' <summary>
    ''' Overwritten by each builder call and never read back, so the return value is the only result
    ''' to rely on.
    ''' </summary>
    Private ProtocolStr As String


    'For 00 Back-up
    Public Function ColdStart() As String
        ' The serial is fixed, so this always returns "1XS123456", then checksum "35", then CR.
        ' The digits 1 to 6 are ASCII 49 to 54, which sum to 309, and 309 mod 256 is 53, hex 35.
        Dim SerialNumber As String = "123456"
        ProtocolStr = "1XS" & SerialNumber & GenCheckSum(SerialNumber) & CR
        Return ProtocolStr
    End Function

    'For 01 Set Date Time
    Public Function SetDateTime(ByVal MDate As String, ByVal MTime As String) As String
        ' Date and time are joined with no separator and the checksum does not check field widths,
        ' so each part must already be at its full width.
        Dim Data As String = MDate & MTime

        ProtocolStr = "1DT" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 02 Time Zone Set
    Public Function SetTimezone(ByVal TimezoneSet As String, ByVal MDay As String, ByVal MStartTime As String, ByVal MEndTime As String) As String
        ' The four parts are joined in this order with no separator, so each must already have its
        ' fixed width.
        Dim Data As String = TimezoneSet & MDay & MStartTime & MEndTime
        ProtocolStr = "1TZ" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 03 Add One Card in Database
    Public Function AddCard(ByVal MCardNo As String, ByVal MPINCode As String, ByVal TimezoneSet As String) As String
        Dim Data As String = MCardNo & MPINCode & TimezoneSet

        ProtocolStr = "1AC" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 04 Delete One Card From Database
    Public Function DeleteCard(ByVal MCardNo As String) As String
        Dim Data As String = MCardNo
        ProtocolStr = "1DC" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 05 Request All Card From Database
    Public Function DownloadAllCard() As String
        ProtocolStr = ""
        Return ProtocolStr
    End Function

    'For 06 Clear All Card Database
    Public Function ClearCardDatabase()
        ProtocolStr = "1XC" & CR
        Return ProtocolStr
    End Function

    'For 07 Polling Transaction Pointer
    Public Function PollTransaction()
        ProtocolStr = "1PT" & CR
        Return ProtocolStr
    End Function

    'For 08 Move Transaction Pointer
    Public Function MovePointer()
        ProtocolStr = "1MP" & CR
        Return ProtocolStr
    End Function

    'For 09 Request Download Pointer Page
    Public Function DownloadPointer() As String
        ProtocolStr = "1DP" & CR
        Return ProtocolStr
    End Function

    'For 10 Edit Pointer Per Page
    Public Function EditPointer(ByVal MProductPointer As String, ByVal MConsumerPointer As String) As String
        ' Order matters: the product pointer comes first, then the consumer pointer, with no
        ' separator between them.
        Dim Data As String = MProductPointer & MConsumerPointer

        ProtocolStr = "1EP" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 11 Request All Transaction
    Public Function DownloadAllTransacton() As String
        ProtocolStr = "1PA" & CR
        Return ProtocolStr
    End Function

    'For 12 Clear All Transacton
    Public Function ClearAllTransaction()
        ProtocolStr = "1XT" & CR
        Return ProtocolStr
    End Function

    'For 13 Pulse Lock Release Time
    Public Function PulseLockRelease()
        ProtocolStr = "1LR" & CR
        Return ProtocolStr
    End Function

    'For 14 Edit Lock Release Time
    Public Function EditLockReleaseTime(ByVal ReleaseTime As String) As String
        Dim Data As String = ReleaseTime

        ProtocolStr = "1RT" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 15 Edit Door Left Open
    Public Function EditDoorLeftOpenTime(ByVal LeftOpenTime As String) As String
        Dim Data As String = LeftOpenTime

        ProtocolStr = "1OT" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 16 Enable Anti-pass Back
    Public Function EnableAPB(ByVal APBEnable As String) As String
        Dim Data As String = APBEnable

        ProtocolStr = "1AP" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 17 Request All Information
    Public Function GetDeviceInformation() As String
        ProtocolStr = "1IF" & CR
        Return ProtocolStr
    End Function

    'For 18 Card Anti-Pass Back Update
    Public Function CardAPBUpdate(ByVal CardNo As String, ByVal UpdateType As APBUpdateType) As String
        ' An UpdateType outside the four enum values leaves this empty, so Data becomes the card
        ' number alone.
        Dim APBType As String = ""

        Select Case UpdateType
            Case APBUpdateType.NoChange
                APBType = "00"
            Case APBUpdateType.SetAPB
                APBType = "01"
            Case APBUpdateType.ResetAPB
                APBType = "02"
            Case APBUpdateType.DisableCard
                APBType = "03"
        End Select

        ' The two-digit width comes only from the literals above.
        Dim Data As String = CardNo & APBType

        ProtocolStr = "1AU" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 19 Reset All Card APB
    Public Function ResetAllCardAPB() As String
        ProtocolStr = "1AR" & CR
        Return ProtocolStr
    End Function

    'For 20 Holiday Set
    Public Function SetHoliday(ByVal HolidaySet As String, ByVal MDate As String) As String
        Dim Data As String = HolidaySet & MDate

        ProtocolStr = "1HO" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 21 Alarm Release
    Public Function AlarmRelease() As String
        ProtocolStr = "1AL" & CR
        Return ProtocolStr
    End Function

    'For 22 Disable Door Sensor
    Public Function DisableDoorSensor(ByVal Disable As String) As String
        Dim Data As String = Disable

        ProtocolStr = "1DS" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 23 Clear All Timezone
    Public Function ClearAllTimezone() As String
        ProtocolStr = "1XZ" & CR
        Return ProtocolStr
    End Function

    'For 24 Clear Holiday
    Public Function ClearHoliday() As String
        ProtocolStr = "1XH" & CR
        Return ProtocolStr
    End Function

    'For 25 Card Database Use
    Public Function CardDatabaseUse(ByVal Use As String) As String
        Dim Data As String = Use

        ProtocolStr = "1CD" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 26 Enable Card PIN
    Public Function EnableCardPIN(ByVal UseCardPIN As String) As String
        Dim Data As String = UseCardPIN

        ProtocolStr = "1PN" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 27 PIN Disable Timezone
    Public Function PINDisableTimezone(ByVal MSetNo As String, ByVal MStartTime As String, ByVal MEndTime As String) As String
        Dim Data As String = MSetNo & MStartTime & MEndTime

        ProtocolStr = "1PZ" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 28 Set Customer Code
    Public Function SetCustomerCode(ByVal SetNo As String, ByVal CustomerCode As String) As String
        Dim Data As String = SetNo & CustomerCode

        ProtocolStr = "1FC" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 29 Set PIN Only Code
    Public Function SetPINOnlyCode(ByVal PINSetNo As String, ByVal PINCode As String) As String
        Dim Data As String = PINSetNo & PINCode

        ProtocolStr = "1PO" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 30 Clear All PIN Only Code
    Public Function ClearPINOnlyCode() As String
        ProtocolStr = "1XP" & CR
        Return ProtocolStr
    End Function

    'For 31 Unlock Timezone
    Public Function SetUnlockTimezone(ByVal Setno As String, ByVal MStartTime As String, ByVal MEndTime As String) As String
        Dim Data As String = Setno & MStartTime & MEndTime

        ProtocolStr = "1UZ" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 32 Enable Unlock Timezone
    Public Function SetEnableUnlockTimezone(ByVal Enable As String) As String
        Dim Data As String = Enable

        ProtocolStr = "1UN" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 33 Event Output
    Public Function SetEventOutput(ByVal TransactionCode As String, ByVal ReleaseTime As String) As String
        Dim Data As String = TransactionCode & ReleaseTime

        ProtocolStr = "1EV" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 34 Security Enable
    Public Function SecurityEnable(ByVal Enable As String) As String
        Dim Data As String = Enable

        ProtocolStr = "1SC" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 35 Set Keypad Type
    Public Function SetKeypadType(ByVal Keypad As String) As String
        Dim Data As String = Keypad

        ProtocolStr = "1RD" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 36 Set Timer
    Public Function SetTimer(ByVal TimerSetNo As String, ByVal TimerStart1 As String, ByVal TimerEnd1 As String, ByVal TimerStart2 As String, ByVal TimerEnd2 As String) As String
        ' The set number and both start and end pairs are joined in this order; a wrong width in
        ' any part shifts every field after it.
        Dim Data As String = TimerSetNo & TimerStart1 & TimerEnd1 & TimerStart2 & TimerEnd2

        ProtocolStr = "1TM" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 37 Set New Timezone
    Public Function SetNewTimezone(ByVal TimezoneSetNo As String, ByVal TimezoneDay As String) As String
        Dim Data As String = TimezoneSetNo & TimezoneDay

        ProtocolStr = "1ZT" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 38 Enable Push Button TZ
    Public Function EnablePushButtonTZ(ByVal EnablePushBtnTZ As String) As String
        Dim Data As String = EnablePushBtnTZ
        ' This builder and the next do not store their command, so the field keeps the previous one.
        Return "1NP" & Data & GenCheckSum(Data) & CR
    End Function

    'For 39 Set Push Button Enable TZ
    Public Function SetPushButtonTZ(ByVal WhichSet As String, ByVal StartTime As String, ByVal EndTime As String) As String
        Dim Data As String = WhichSet & StartTime & EndTime
        Return "1ZP" & Data & GenCheckSum(Data) & CR
    End Function

    'For Generate MAIS Protocol from DAC100
    Public Function GenerateWELBETRAProtocol(ByVal Protocol As String) As String
        ' This local hides the field of the same name, so mapping a code leaves the last built
        ' command in the field untouched.
        Dim ProtocolStr As String = ""

        ' Matches the three-character command code only, such as "1AC"; a full built string with
        ' data, checksum and CR falls to Case Else and yields an empty string.
        Select Case Protocol
            Case "1XS" '00. Back-up
                ProtocolStr = "SCS"
            Case "1DT" '01. Set Date Time
                ProtocolStr = "TDT"
            Case "1TZ" '02.Time Zone Set
                ProtocolStr = "TTZ"
            Case "1AC" '03. Add One Card in Database
                ProtocolStr = "CCA"
            Case "1DC" '04. Delete One Card From Database
                ProtocolStr = "CCD"
            Case "1OC" '05. Request All Card From Database
                ProtocolStr = "CCR"
            Case "1XC" '06. Clear All Card Database
                ProtocolStr = "CCC"
            Case "1PT" '07. Polling Transaction Pointer
                ProtocolStr = "ATP"
            Case "1MP" '08. Move Transaction Pointer
                ProtocolStr = "APM"
            Case "1DP" '09. Request Download Pointer Page
                ProtocolStr = "APD"
            Case "1EP" '10. Edit Pointer Per Page
                ProtocolStr = "APE"
            Case "1PA" '11. Request All Transaction
                ProtocolStr = "ATA"
            Case "1XT" '12. Clear All Transacton
                ProtocolStr = "ATX"
            Case "1LR" '13. Pulse Lock Release Time
                ProtocolStr = "CPR"
            Case "1RT" '14. Edit Lock Release Time
                ProtocolStr = "TLT"
            Case "1OT" '15. Edit Door Left Open
                ProtocolStr = "TDL"
            Case "1AP" '16. Enable Anti-pass Back
                ProtocolStr = "CAU"
            Case "1IF" '17. Request All Information
                ProtocolStr = "SDI"
            Case "1AU" '18. Card Anti-Pass Back Update
                ProtocolStr = "CAE"
            Case "1AR" '19. Reset All Card APB
                ProtocolStr = "CAP"
            Case "1EO"
                ProtocolStr = "SSE"
            Case "1FU"
                ProtocolStr = "SSF"
            Case "1HO" '20. Holiday Set
                ProtocolStr = "THO"
            Case "1AL" '21. Alarm Release
                ProtocolStr = "CAR"
            Case "1DS" '22. Disable Door Sensor
                ProtocolStr = "CDX"
            Case "1XZ" '23. Clear All Timezone
                ProtocolStr = "TTX"
            Case "1XH" '24. Clear Holiday
                ProtocolStr = "THX"
            Case "1CD" '25. Card Database Use
                ProtocolStr = "CCX"
            Case "1PN" '26. Enable Card PIN
                ProtocolStr = "CPE"
            Case "1PZ" '27. PIN Disable Timezone
                ProtocolStr = "TPZ"
            Case "1FC" '28. Set Customer Code
                ProtocolStr = "SCC"
            Case "1PO" '29. Set PIN Only Code
                ProtocolStr = "CPA"
            Case "1XP" '30. Clear All PIN Only Code
                ProtocolStr = "CPX"
            Case "1UZ" '31. Unlock Timezone
                ProtocolStr = "TUZ"
            Case "1UN" '32. Enable Unlock Timezone
                ProtocolStr = "CUE"
            Case "1EV" '33. Event Output
                ProtocolStr = "CEO"
            Case "1SC" '34. Security Enable
                ProtocolStr = "SSC"
            Case "1RD" '35. Set Keypad Type
                ProtocolStr = "SKP"
            Case "1TM" '36. Set Timer
                ProtocolStr = "TTM"
            Case "1ZT" '37. Set New Timezone
                ProtocolStr = "TTN"
            Case "1NP" '38. Enable Push Button TZ
                ProtocolStr = "PET"
            Case "1ZP" '39. Set Push Button Enable TZ
                ProtocolStr = "PTZ"
            Case Else
                ProtocolStr = ""
        End Select

        Return ProtocolStr
    End Function

    'For Get Transaction Code Description
    Public Function GetTransactionCodeDescription(ByVal TransactionCode As String) As String
        Dim Description As String = ""

        ' The comparison is on exact text, so "01" or " 1" gives "Invalid Transaction"; pass the
        ' code without leading zeros or spaces.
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

    ''' <summary>
    ''' Sums the character codes of Data, keeps the low byte and returns it as two uppercase hex
    ''' digits. Empty Data gives "00". For "AB", 65 + 66 = 131, returned as "83".
    ''' </summary>
    Private Function GenCheckSum(ByVal Data As String) As String
        Dim CheckSum As String = ""

        Try
            Dim MCheckSum As Integer = 0
            Dim c As Integer = 0

            'Add Every Character in Data
            For c = 1 To Data.Length
                ' Asc gives the code in the current ANSI code page, so a non-ASCII character can
                ' change the sum with the system's regional settings.
                MCheckSum = MCheckSum + Asc(Mid(Data, c, 1))
            Next

            'Convert to Hex
            Dim HexCheckSum As String = Hex(MCheckSum Mod 256)

            ' Pads to exactly two digits so the checksum always has a fixed width; a sum byte of
            ' 10 becomes "0A".
            If HexCheckSum.Length = 1 Then HexCheckSum = "0" & HexCheckSum

            CheckSum = HexCheckSum

        Catch ex As Exception
            ' A Nothing Data fails at Data.Length and ends up here; the error is logged and
            ' rethrown, so no command string is returned.
            MLog.WriteLog(LogLib.LogFileType.DACLog, "<CPA300 - GenCheckSum: Error>" & ex.Message)
            Throw ex
        End Try

        Return CheckSum
    End Function

End Class

End Namespace
