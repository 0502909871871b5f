''' <summary>
''' Builds DAC200 door controller command strings (models 02, 05 and 08) as "1", a two-letter
''' command, the data, a two-digit hex checksum of the data only, and a carriage return. Commands
''' that take no data carry no checksum.
''' </summary>
Public Class DAC200Lib
    ''' <summary>
    ''' CardAPBUpdate and GroupAPBUpdate send each value as the two-digit code "00" to "03".
    ''' </summary>
    Public Enum APBUpdateType
        SINGLE_DOOR = 0
        ALLOTHER_DOOR = 1
        ALL_DOORS_HAS_APB = 2
        ALL_DOOR = 3
    End Enum

    Private MLog As New LogLib
    Private Const CR As Char = ChrW(13)
    Private ProtocolStr As String

    'For 00 Back-up
    Public Function ColdStart() As String
        Dim SerialNumber As String = "123456"
        ProtocolStr = "1XS" & SerialNumber & GenCheckSum(SerialNumber) & CR
        Return ProtocolStr
    End Function

    'For 01 Set Date Time
    Public Function SetDateTime(ByVal MDate As String, ByVal MTime As String) As String
        Dim Data As String = MDate & MTime

        ProtocolStr = "1DT" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 02 Time Zone Set
    Public Function SetTimezone(ByVal TimezoneSet As String, ByVal MDay As String, ByVal MStartTime As String, ByVal MEndTime As String) As String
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
    Public Function DownloadAllCard(ByVal MCardAddr As String) As String
        Dim Data As String = MCardAddr

        ProtocolStr = "1OC" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 06 Clear All Card Database
    Public Function ClearCardDatabase() As String
        ProtocolStr = "1XC" & CR
        Return ProtocolStr
    End Function

    'For 07 Polling Transaction Pointer
    Public Function PollTransaction() As String
        ProtocolStr = "1PT" & CR
        Return ProtocolStr
    End Function

    'For 08 Move Transaction Pointer
    Public Function MovePointer() As String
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
    Public Function ClearAllTransaction() As String
        ProtocolStr = "1XT" & CR
        Return ProtocolStr
    End Function

    'For 13 Pulse Lock Release Time
    Public Function PulseLockRelease() As String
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
        ' A value outside the four members leaves the type empty, so Data is the card number alone.
        Dim APBType As String = ""

        Select Case UpdateType
            Case APBUpdateType.SINGLE_DOOR
                APBType = "00"
            Case APBUpdateType.ALLOTHER_DOOR
                APBType = "01"
            Case APBUpdateType.ALL_DOORS_HAS_APB
                APBType = "02"
            Case APBUpdateType.ALL_DOOR
                APBType = "03"
        End Select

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

        ProtocolStr = "1NP" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 39 Set Push Button Enable TZ
    Public Function SetPushButtonTZ(ByVal WhichSet As String, ByVal StartTime As String, ByVal EndTime As String) As String
        Dim Data As String = WhichSet & StartTime & EndTime

        ProtocolStr = "1ZP" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 40 Get Card Count
    Public Function GetCardCount() As String
        ProtocolStr = "1TC" & CR
        Return ProtocolStr
    End Function

    'For 41 Set Card Format
    Public Function SetCardFormat(ByVal MaxBit As String, ByVal OffSet As String, ByVal Length As String, ByVal CustomerCodeOffset As String) As String
        Dim Data As String = MaxBit & OffSet & Length & CustomerCodeOffset

        ProtocolStr = "1CF" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For 42 Group Anti-Pass Back Update
    Public Function GroupAPBUpdate(ByVal GroupDevUNo As String, ByVal CardNo As String, ByVal UpdateType As APBUpdateType) As String
        Dim APBType As String = ""

        Select Case UpdateType
            Case APBUpdateType.SINGLE_DOOR
                APBType = "00"
            Case APBUpdateType.ALLOTHER_DOOR
                APBType = "01"
            Case APBUpdateType.ALL_DOORS_HAS_APB
                APBType = "02"
            Case APBUpdateType.ALL_DOOR
                APBType = "03"
        End Select

        ' Group device number, then card number, then update type.
        Dim Data As String = GroupDevUNo & CardNo & APBType

        ProtocolStr = "1GA" & Data & GenCheckSum(Data) & CR
        Return ProtocolStr
    End Function

    'For Generate MAIS Protocol from DAC200
    Public Function GenerateWELBETRAProtocol(ByVal Protocol As String) As String
        ' Maps the three-character command code (such as "1AC") to the code the server reports
        ' (such as "CCA"); anything else gives "".
        Dim ProtocolStr As String = ""

        Select Case Protocol
            Case "1XS"
                ProtocolStr = "SCS"
            Case "1DT"
                ProtocolStr = "TDT"
            Case "1TZ"
                ProtocolStr = "TTZ"
            Case "1AC"
                ProtocolStr = "CCA"
            Case "1DC"
                ProtocolStr = "CCD"
            Case "1OC"
                ProtocolStr = "CCR"
            Case "1XC"
                ProtocolStr = "CCC"
            Case "1PT"
                ProtocolStr = "ATP"
            Case "1MP"
                ProtocolStr = "APM"
            Case "1DP"
                ProtocolStr = "APD"
            Case "1EP"
                ProtocolStr = "APE"
            Case "1PA"
                ProtocolStr = "ATA"
            Case "1XT"
                ProtocolStr = "ATX"
            Case "1LR"
                ProtocolStr = "CPR"
            Case "1RT"
                ProtocolStr = "TLT"
            Case "1OT"
                ProtocolStr = "TDL"
            Case "1AP"
                ProtocolStr = "CAU"
            Case "1IF"
                ProtocolStr = "SDI"
            Case "1AU"
                ProtocolStr = "CAE"
            Case "1AR"
                ProtocolStr = "CAP"
            Case "1HO"
                ProtocolStr = "THO"
            Case "1AL"
                ProtocolStr = "CAR"
            Case "1DS"
                ProtocolStr = "CDX"
            Case "1XZ"
                ProtocolStr = "TTX"
            Case "1XH"
                ProtocolStr = "THX"
            Case "1CD"
                ProtocolStr = "CCX"
            Case "1PN"
                ProtocolStr = "CPE"
            Case "1PZ"
                ProtocolStr = "TPZ"
            Case "1FC"
                ProtocolStr = "SCC"
            Case "1PO"
                ProtocolStr = "CPA"
            Case "1XP"
                ProtocolStr = "CPX"
            Case "1UZ"
                ProtocolStr = "TUZ"
            Case "1UN"
                ProtocolStr = "CUE"
            Case "1EV"
                ProtocolStr = "CEO"
            Case "1SC"
                ProtocolStr = "SSC"
            Case "1RD"
                ProtocolStr = "SKP"
            Case "1TM"
                ProtocolStr = "TTM"
            Case "1ZT"
                ProtocolStr = "TTN"
            Case "1NP"
                ProtocolStr = "PET"
            Case "1ZP"
                ProtocolStr = "PTZ"
            Case "1TC"
                ProtocolStr = "CCT"
            Case "1CF"
                ProtocolStr = "CFT"
            Case "1GA"
                ProtocolStr = "CAG"
            Case Else
                ProtocolStr = ""
        End Select

        Return ProtocolStr
    End Function

    ''' <summary>
    ''' Sums the character codes of Data, keeps the low byte and returns it as two uppercase hex
    ''' digits. Empty Data gives "00".
    ''' </summary>
    Private Function GenCheckSum(ByVal Data As String) As String
        Dim CheckSum As String = ""

        Try
            Dim MCheckSum As Integer = 0
            Dim c As Integer = 0

            'Add Every Character in Data
            For c = 1 To Data.Length
                MCheckSum = MCheckSum + Asc(Mid(Data, c, 1))
            Next

            'Convert to Hex
            Dim HexCheckSum As String = Hex(MCheckSum Mod 256)
            If HexCheckSum.Length = 1 Then HexCheckSum = "0" & HexCheckSum

            CheckSum = HexCheckSum

        Catch ex As Exception
            MLog.WriteLog(LogLib.LogFileType.DACLog, "<DAC200 - GenCheckSum: Error>" & ex.Message)
            Throw ex
        End Try

        Return CheckSum
    End Function

End Class
