' Stand-in for the Mifare card encoder driver (LORVARENHotelAccV2; 002 names the same class
' ITGHotelAccV2). No encoder can be attached here: this one holds one card in memory. The card in
' the encoder is the serial number (decimal) on the first line of EncoderCard.txt beside the program;
' no file or an empty line means no card. What is programmed onto a card is kept, so a read after a
' write returns it, until another serial number is put in the file. Results are the driver's codes
' (0 done, 1 card not found, 4 authentication, 20 invalid card type).
' Opening and closing the device is not needed by it.
' Built once as its own library, which 002 and 026 reference.

Public Class LORVARENHotelAccV2

    Public Enum CardType
        CardType_Invalid = 0
        CardType_Auth = 1
        CardType_Program = 2
        CardType_Blocking = 3
        CardType_Unblock = 4
        CardType_UnblockAll = 5
        CardType_User = 6
        CardType_Security = 7
    End Enum

    Public Enum APBType
        APB1Min_Active = 1
        APB3Min_Active = 3
    End Enum

    Public Const CardFileName As String = "EncoderCard.txt"

    ' The one card the encoder holds: its serial, the customer code it was written with, its type and data.
    Private Shared mSerial As String = ""
    Private Shared mCustCode As String = ""
    Private Shared mType As CardType = CardType.CardType_Invalid
    Private Shared mData As String = ""

    Private Shared Function CardInEncoder() As Boolean
        Dim f As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, CardFileName)
        Dim s As String = ""
        If IO.File.Exists(f) Then
            Dim lines() As String = IO.File.ReadAllLines(f)
            If lines.Length > 0 Then s = lines(0).Trim
        End If
        If s = "" Then Return False
        If s <> mSerial Then
            ' another card was put in: a blank card
            mSerial = s : mCustCode = "" : mType = CardType.CardType_Invalid : mData = ""
        End If
        Return True
    End Function

    ' Writes a card with the customer code: a blank card takes it, a written card must match it.
    Private Shared Function Program(ByVal CustomerCode As String, ByVal Type As CardType, ByVal Data As String) As Integer
        If Not CardInEncoder() Then Return 1
        If mCustCode <> "" AndAlso CustomerCode <> mCustCode Then Return 4
        mCustCode = CustomerCode : mType = Type : mData = Data
        Return 0
    End Function

    Public Function InitDevice(ByVal WhichEncoder As Byte) As Integer
        Return 0
    End Function

    Public Function CloseDevice(ByVal WhichEncoder As Byte) As Integer
        Return 0
    End Function

    Public Function RetrieveCardNo(ByRef CardNumber As String, ByVal WhichEncoder As Byte) As Integer
        If Not CardInEncoder() Then Return 1
        CardNumber = mSerial
        Return 0
    End Function

    Public Function CheckCardInEncoder(ByRef CardNumber As String, ByVal WhichEncoder As Byte) As Integer
        Return RetrieveCardNo(CardNumber, WhichEncoder)
    End Function

    Public Function SoundBuzzer(ByVal NumberOfBuzzer As Integer, ByVal WhichEncoder As Byte) As Integer
        Return 0
    End Function

    Public Function RetrieveCardInfo(ByRef Type As CardType, ByRef CardInformation As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        If Not CardInEncoder() Then Return 1
        Type = mType
        CardInformation = mData
        Return 0
    End Function

    Public Function ClearCardInformation(ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        If Not CardInEncoder() Then Return 1
        mCustCode = "" : mType = CardType.CardType_Invalid : mData = ""
        Return 0
    End Function

    Public Function ProgramCard_Authorization(ByVal Existing_CustomerCode As String, ByVal New_CustomerCode As String, ByVal Reserved As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(Existing_CustomerCode, CardType.CardType_Auth, "CA," & New_CustomerCode)
    End Function

    Public Function ProgramCard_Block(ByVal CustomerCode As String, ByVal CardNoToBlock As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(CustomerCode, CardType.CardType_Blocking, "CB," & CardNoToBlock)
    End Function

    Public Function ProgramCard_Unblock(ByVal CustomerCode As String, ByVal CardNoToUnblock As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(CustomerCode, CardType.CardType_Unblock, "CU," & CardNoToUnblock)
    End Function

    Public Function ProgramCard_UnblockAll(ByVal CustomerCode As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(CustomerCode, CardType.CardType_UnblockAll, "CZ")
    End Function

    ' The anti-passback state is kept on the card as it is (its type and other data stay).
    Public Function ProgramCard_APB(ByVal AntiPassback As APBType, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        If Not CardInEncoder() Then Return 1
        If mType = CardType.CardType_Invalid Then Return 20
        mData = mData & ",APB" & CInt(AntiPassback)
        Return 0
    End Function

    ' The programming card: date, time, lock release time, a field not given here, then the eight
    ' timer sets and the eight timezone sets, each 8 characters of the string the caller passes
    ' (sets not given are written as zeros).
    Public Function ProgramCard_Programming(ByVal CustomerCode As String, ByVal CurrentDate As String, ByVal CurrentTime As String, ByVal LockReleaseTime As String, ByVal Timer As String, ByVal Timezone As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(CustomerCode, CardType.CardType_Program, "CP," & CurrentDate & "," & CurrentTime & "," & LockReleaseTime & ",," & Sets(Timer) & "," & Sets(Timezone))
    End Function

    Private Shared Function Sets(ByVal Data As String) As String
        Data = (If(Data, "")).PadRight(64, "0"c)
        Return String.Join(",", Enumerable.Range(0, 8).Select(Function(i) Data.Substring(i * 8, 8)))
    End Function

    Public Function ProgramCard_Security(ByVal CustomerCode As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(CustomerCode, CardType.CardType_Security, "CS")
    End Function

    ' The user card: expiry date and time, two fields not given here, PIN, floor flags, door access.
    Public Function ProgramCard_User(ByVal CustomerCode As String, ByVal ExpiryDate As String, ByVal ExpiryTime As String, ByVal PIN As String, ByVal FloorSelection As String, ByVal DoorAccessibility As String, ByVal Sector As Integer, ByVal WhichEncoder As Byte) As Integer
        Return Program(CustomerCode, CardType.CardType_User, "CG," & ExpiryDate & "," & ExpiryTime & ",,," & PIN & "," & FloorSelection & "," & DoorAccessibility)
    End Function
End Class
