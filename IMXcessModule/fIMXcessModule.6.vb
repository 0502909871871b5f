' Reads a card from the encoder, looks up what the database holds for it, and decodes the card's
' own data into text for two list views. Each database helper builds its query with single quotes
' doubled, points a clsDB.clsDatabase at DBPath, reads only the first row as one "|"-joined
' string, and closes the connection in Finally. The decoding helpers turn comma-separated card
' fields into ";"-separated text, which btnView_Read_Click splits into one list item per piece.
' The click handler also sets shared form state for later actions: CurrentReadCardNo,
' CurrentCardEmpty, CurrentCardInDBEmpty and WhichCardTable, while GetCardTypeDesc sets
' CurrentCardType as a side effect.
Imports System
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Security
Imports System.Security.Cryptography

Partial Public Class fIMXcessModule
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Looks up the card's floor selection through its IMX_FlrSelection tag and returns the first
    ''' column of the first row, reversed. The ByRef FloorSelection is preset to 32 "0" characters,
    ''' so the caller still gets that default if the query fails or throws. If the query returns no
    ''' rows, fld(0) throws, the handler shows and logs the message, and the function still returns
    ''' True with the default.
    ''' </summary>
    Private Function RetrieveFloorSelection(ByVal WhichCard As String, ByRef FloorSelection As String) As Boolean
        Dim FloorData As String = "00000000000000000000000000000000"

        Dim sSQL As String = "SELECT FlrSelection.Flr01 " & _
                                "FROM Cards INNER JOIN FlrSelection INNER JOIN IMX_FlrSelection " & _
                                "ON FlrSelection.FlrSelTag = IMX_FlrSelection.FlrSelTag ON Cards.CardNo = IMX_FlrSelection.CardNo " & _
                                "WHERE Cards.CardNo = '" & Replace(WhichCard, "'", "''") & "'"
        Dim fld As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim blnValue As Boolean = True

        db.DBServer = DBPath

        ' Set before the Try so that every exit path leaves a defined value in the caller's
        ' variable.
        FloorSelection = FloorData

        Try
            If Not db.ExecuteSQLQuery(sSQL, fld) Then
                MsgBox("Failed to retrieve floor selection information for card no <" & WhichCard & "> from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                Return False
            End If

            ' Rows come back as fields joined by "|". The first field is reversed before it is
            ' returned, so "1100" becomes "0011".
            Dim strVals() As String = fld(0).ToString().Split("|")
            FloorSelection = StrReverse(strVals(0))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveFloorSelection : " & ex.Message)
        Finally
            db.Close()
        End Try

        Return blnValue
    End Function


    ''' <summary>
    ''' Builds a 32-character string with one character per reader unit, covering only readers whose
    ''' ControllerType starts with "A". Unit 32 is the leftmost character and unit 1 the rightmost.
    ''' Returns False on query failure or any exception. With no rows, Accessibility keeps whatever
    ''' value the caller passed in, and the function returns True.
    ''' </summary>
    Private Function RetrieveDoorAccessibility(ByVal WhichCard As String, ByRef Accessibility As String) As Boolean
        Dim sSQL As String = "SELECT Reader.UnitNo, Accessibility.SetNo FROM Accessibility INNER JOIN Cards ON " & _
                                "Accessibility.AccTag = Cards.AccTag INNER JOIN Reader ON " & _
                                "Accessibility.DoorTag = Reader.ReaderTag " & _
                                "WHERE Cards.CardNo = '" & Replace(WhichCard, "'", "''") & "' AND Reader.ControllerType LIKE 'A%' " & _
                                "ORDER BY Reader.UnitNo"

        Dim fld As New ArrayList
        Dim db As New clsDB.clsDatabase
        Dim sValue() As String = Nothing
        Dim I As Integer
        Dim DoorNo As Integer = 0
        Dim AccessSet As String = ""
        Dim sAccess As String = ""
        Dim DBStr() As String
        Dim blnValue As Boolean = True

        ' ReDim DBStr(32) gives indices 0 to 32, so unit numbers index the array directly and slot
        ' 0 is never output. A unit number outside 0 to 32 throws, which the Catch turns into
        ' False.
        ReDim DBStr(32)

        For I = 1 To 32
            DBStr(I) = "0"
        Next

        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(sSQL, fld) Then
                MsgBox("Failed to retrieve accessibility information from the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcess - RetrieveDoorAccessibility : Failed to execute query <" & sSQL & ">")
                Return False
            End If

            If fld.Count > 0 Then

                For I = 0 To fld.Count - 1
                    'parse the record value
                    sValue = fld(I).ToString().Split("|")
                    DoorNo = CInt(sValue(0).Trim())
                    AccessSet = sValue(1).Trim()

                    ' Maps SetNo to one character: 1 becomes "F", 2 becomes "0", and any other n
                    ' becomes n - 2 as text, so SetNo 5 gives "3". A SetNo above 11 gives two
                    ' characters, which makes the string longer than 32. GetAccessibilityValue
                    ' applies the reverse mapping.
                    If CInt(AccessSet) = 1 Then
                        AccessSet = "F"
                    ElseIf CInt(AccessSet) = 2 Then
                        AccessSet = "0"
                    Else
                        AccessSet = CInt(AccessSet) - 2
                    End If

                    DBStr(DoorNo) = AccessSet

                Next


                ' Walking from 32 down to 1 puts the highest unit first. If only unit 1 has SetNo
                ' 1, the result is 31 "0" characters followed by "F".
                For I = 32 To 1 Step -1
                    sAccess &= DBStr(I)
                Next

                Accessibility = sAccess

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcess - RetrieveDoorAccessibility : " & ex.Message)
            Return False
        Finally
            db.Close()
        End Try

        Return blnValue
    End Function

    ''' <summary>
    ''' Reads PIN, expiry date and SkipAPB from the card's row in Cards, in that column order. A
    ''' SkipAPB of "1" selects the one-minute APB state, and any other value selects the
    ''' three-minute one. Returns False when the query fails, no row exists, or parsing throws. In
    ''' those cases the ByRef outputs keep their incoming values.
    ''' </summary>
    Private Function RetrieveCardInfo(ByVal WhichCard As String, ByRef ExpDate As String, ByRef PIN As String, ByRef APBState As LORVARENHotelAccV2.APBType) As Boolean
        Dim blnValue As Boolean = True
        Dim db As New clsDB.clsDatabase
        Dim objArr As New ArrayList
        Dim sSQL As String

        sSQL = "SELECT Cards.PIN, Cards.Expiry_Date, Cards.SkipAPB " & _
                "FROM Cards WHERE Cards.CardNo = '" & Replace(WhichCard, "'", "''") & "'"

        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(sSQL, objArr) Then
                MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveCardInfo : Retrieve card information failed <" & sSQL & ">")
                Return False
            End If

            If objArr.Count > 0 Then
                Dim strVals() As String = objArr(0).ToString.Split("|")

                PIN = strVals(0).Trim()
                ExpDate = strVals(1).Trim()

                If strVals(2).Trim() = "1" Then
                    APBState = LORVARENHotelAccV2.APBType.APB1Min_Active
                Else
                    APBState = LORVARENHotelAccV2.APBType.APB3Min_Active
                End If

            Else
                MsgBox("No information is found for this card", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveCardInfo : No records found <" & sSQL & ">")
                blnValue = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - RetrieveCardInfo : " & ex.Message)
            blnValue = False
        Finally
            db.Close()
        End Try

        Return blnValue
    End Function


    ''' <summary>
    ''' Returns the card's StaffNo, or an empty string when the query fails or no row is found. A
    ''' message is shown in both of those cases. An exception also yields an empty string, but
    ''' without any message or log entry.
    ''' </summary>
    Private Function RetrieveStaffID(ByVal WhichCard As String) As String
        Dim StaffID As String = ""
        Dim sSQL As String
        Dim db As New clsDB.clsDatabase
        Dim objArr As New ArrayList

        sSQL = "SELECT StaffNo FROM Cards WHERE CardNo = '" & Replace(WhichCard, "'", "''") & "'"

        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(sSQL, objArr) Then
                MsgBox("Failed to retrieve staff ID from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - RetrieveStaffID : Failed to retrieve staff ID <" & sSQL & ">")
            Else
                If objArr.Count > 0 Then
                    Dim strVals() As String = objArr(0).ToString.Split("|")
                    StaffID = strVals(0).Trim()
                Else
                    MsgBox("No records is found for card no <" & WhichCard & ">", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "")
                End If
            End If

        Catch ex As Exception

        Finally
            db.Close()
        End Try

        Return StaffID
    End Function

    Private Function RetrieveStaffIDByName(ByVal WhichStaffName As String) As String
        Dim StaffId As String = ""
        Dim db As String = ""

        Return StaffId
    End Function

    ''' <summary>
    ''' Inserts one IMX_Cards row stamped with the current date and time. Because the INSERT has no
    ''' column list, the table's columns must run in this order: entry date, entry time, card type,
    ''' card number, staff ID, managed card number, issued by. A failure shows a message and is
    ''' logged, but the caller gets no result to check.
    ''' </summary>
    Private Sub SaveIMXCardInfo(ByVal CardType As String, ByVal CardNo As String, ByVal StaffID As String, ByVal ManagedCardNo As String, ByVal IssuedBy As String)
        Dim db As clsDB.clsDatabase
        Dim sSQL As String
        Dim blnValue As Boolean = True
        Dim EntryDate, EntryTime As String

        ' Date as yyyyMMdd and time as 24-hour HHmm with no seconds (for example 0930). This is
        ' the same compact form later fed to RetrieveDateWithFormat and RetrieveTimeWithFormat
        ' when the row is displayed.
        EntryDate = Now.ToString("yyyyMMdd")
        EntryTime = Now.ToString("HHmm")

        sSQL = "INSERT INTO IMX_Cards VALUES ('" & EntryDate & "', '" & EntryTime & "', '" & Replace(CardType, "'", "''") & "', " & _
                        "'" & Replace(CardNo, "'", "''") & "', '" & Replace(StaffID, "'", "''") & "', '" & _
                        Replace(ManagedCardNo, "'", "''") & "', '" & Replace(IssuedBy, "'", "''") & "')"

        db = New clsDB.clsDatabase

        db.DBServer = DBPath


        If Not db.ExecuteSQLCommand(sSQL) Then
            MsgBox("Failed to save card issued information to the database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - SaveIMXCardInfo : Save to database failed <" & sSQL & ">")
            blnValue = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the card in the encoder, converts its number to the 20-bit form used as the database
    ''' key, shows the decoded card contents in lstView_CardInfo, and shows the matching database
    ''' record in lstView_DBInfo.
    ''' </summary>
    Private Sub btnView_Read_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView_Read.Click
        Dim CardVal As String = ""
        Dim CardW26No As String
        Dim CardW20No As String
        Dim CardNo As String = ""
        Dim RetVal As Integer = 0
        Dim CardInfoArr() As String
        Dim I As Integer
        ' Besides giving the default "Empty Card" text, this call resets CurrentCardType to "C0"
        ' before any card is read.
        Dim CardTypeDesc As String = GetCardTypeDesc(LORVARENHotelAccV2.CardType.CardType_Invalid)
        Dim CardInfo As String = ""
        Dim DBInfo As String = ""
        Dim IsError As Boolean = False
        Dim CardType As LORVARENHotelAccV2.CardType

        lstView_CardInfo.Items.Clear()
        lstView_DBInfo.Items.Clear()

        ' A nonzero return is an error code, which ErrorVal turns into the text that is shown and
        ' logged.
        RetVal = IsCardInEncoder(CardVal)

        If RetVal <> 0 Then
            MsgBox(ErrorVal(RetVal), MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - IssueSecurity : Error <" & ErrorVal(RetVal) & ">")
            Exit Sub
        End If


        ' The encoder value is padded to eight digits and read as a decimal number, then rewritten
        ' in hex without leading zeros. For example, "255" becomes "00000255", then 255, then
        ' "FF".
        CardVal = CardVal.PadLeft(8, "0")

        CardVal = Hex(CLng(CardVal))

        CardW26No = ConvertMifareToWiegand26(CardVal)

        CardW20No = ConvertWiegand26To20Bit(CardW26No)

        ' The 20-bit number is kept in CurrentReadCardNo for use by other handlers on the form.
        CurrentReadCardNo = CardW20No

        ' The card type and the raw comma-separated card data produced here drive the display
        ' choice below.
        RetVal = RetrieveCardInformation(CardType, CardInfo)

        If RetVal <> 0 Then
            MsgBox(ErrorVal(RetVal), MsgBoxStyle.Exclamation, "")
            mLog.WriteErrLog(0, "fIMXcessModule - btnView_Read_Click : " & ErrorVal(RetVal))
        Else
            CardTypeDesc = GetCardTypeDesc(CardType)
            ' Authorize, Security and Unblock-All cards show only the number and type. An invalid
            ' card is marked empty. Any other type also gets its decoded contents from
            ' GetCardInformation. The ";" separators become separate list rows.
            If CardType = LORVARENHotelAccV2.CardType.CardType_Auth Or CardType = LORVARENHotelAccV2.CardType.CardType_Security Or CardType = LORVARENHotelAccV2.CardType.CardType_UnblockAll Then
                CardNo = "Card No: " & CardW20No & ";" & CardTypeDesc
                CurrentCardEmpty = False
            ElseIf CardType = LORVARENHotelAccV2.CardType.CardType_Invalid Then
                CardNo = "Card No: " & CardW20No & ";" & CardTypeDesc
                CurrentCardEmpty = True
            Else
                CardNo = "Card No: " & CardW20No & ";" & CardTypeDesc & ";" & GetCardInformation(CardType, CardInfo)
                CurrentCardEmpty = False
            End If

            I = 0
            CardInfoArr = CardNo.Split(";")
            For I = 0 To CardInfoArr.GetUpperBound(0)
                lstView_CardInfo.Items.Add(CardInfoArr(I))
            Next
            CardInfoArr = Nothing


            ' The issued-card table is searched first, so WhichCardTable becomes "I". Only if that
            ' finds nothing without an error is the blocked-card table tried, setting "B". When
            ' both come back empty without error, a fixed message is shown and
            ' CurrentCardInDBEmpty is set. On an error, the flags and WhichCardTable keep their
            ' previous values.
            If Not GetCardDBInfo(CardW20No, DBInfo, IsError) Then
                If Not IsError Then
                    'Get Blocked Card DB Info if any
                    If Not GetCardBlockInfo(CardW20No, DBInfo, IsError) Then
                        If Not IsError Then
                            DBInfo = "No records are found in the database"
                            CurrentCardInDBEmpty = True
                        End If
                    Else
                        WhichCardTable = "B"
                        CurrentCardInDBEmpty = False
                    End If
                End If
            Else
                WhichCardTable = "I"
                CurrentCardInDBEmpty = False
            End If


            ' The formatted text ends with ";", so the split yields a trailing empty string, which
            ' is added as a blank last row.
            CardInfoArr = DBInfo.Split(";")
            For I = 0 To CardInfoArr.GetUpperBound(0)
                lstView_DBInfo.Items.Add(CardInfoArr(I))
            Next
        End If

    End Sub


    ''' <summary>
    ''' Formats the IMX_BlockCards row for the card, joined to Personnel for the holder's name. The
    ''' result has three outcomes: True with the text; False with IsError False when no row exists;
    ''' or False with IsError True when the query fails or throws.
    ''' </summary>
    Private Function GetCardBlockInfo(ByVal CardNo As String, ByRef CardInfo As String, ByRef IsError As Boolean) As Boolean
        Dim db As clsDB.clsDatabase
        Dim sSQL As String
        Dim blnValue As Boolean = True
        Dim strInfo As String = ""
        Dim fldArr As New ArrayList

        sSQL = "SELECT IMX_BlockCards.Blocked_Date, IMX_BlockCards.Blocked_Time, " & _
                "IMX_BlockCards.Issued_Date, IMX_BlockCards.Issued_Time, " & _
                "IMX_BlockCards.Card_Type, " & _
                "Personnel.Name, IMX_BlockCards.Issued_By, IMX_BlockCards.Blocked_By " & _
                "FROM IMX_BlockCards INNER JOIN Personnel ON IMX_BlockCards.Staff_ID = Personnel.StaffNo " & _
                "WHERE IMX_BlockCards.CardNo = '" & Replace(CardNo, "'", "''") & "'"

        db = New clsDB.clsDatabase

        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(sSQL, fldArr) Then
                MsgBox("Failed to retrieve card information from blocked card database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - GetCardBlockInfo : Retrieve of card information from block table failed <" & sSQL & ">")
                IsError = True
                Return False
            End If

            If fldArr.Count > 0 Then
                Dim strVal() As String = fldArr(0).ToString().Split("|")

                ' The fields are read in SELECT order. Indexes 0 to 3 are compact date and time
                ' values passed through the format helpers, and index 4 is the two-letter card
                ' type code.
                strInfo = "Card Blocked Date : " & RetrieveDateWithFormat(strVal(0).Trim()) & ";" & _
                                "Card Blocked Time : " & RetrieveTimeWithFormat(strVal(1).Trim()) & ";" & _
                                "Card Issued Date : " & RetrieveDateWithFormat(strVal(2).Trim()) & ";" & _
                                "Card Issued Time : " & RetrieveTimeWithFormat(strVal(3).Trim()) & ";" & _
                                "Card Type : " & RetrieveCardTypeDesc(strVal(4).Trim()) & ";" & _
                                "Issued To : " & strVal(5).Trim() & ";" & _
                                "Issued By : " & strVal(6).Trim() & ";" & _
                                "Blocked By : " & strVal(7).Trim() & ";"
            Else
                CardInfo = "No records found in database"
                IsError = False
                blnValue = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            mLog.WriteErrLog(0, "fIMXcessModule - GetCardBlockInfo : " & ex.Message)
            IsError = True
            blnValue = False
        Finally
            db.Close()
        End Try

        ' Any path that reaches this line assigns strInfo, which is empty unless a row was
        ' formatted. The early Return on query failure skips this line, so CardInfo keeps the
        ' caller's value in that case.
        CardInfo = strInfo
        Return blnValue
    End Function

    ''' <summary>
    ''' Same three-way result as GetCardBlockInfo, but for IMX_Cards. Here the no-row message is
    ''' what CardInfo receives, and an error leaves it empty.
    ''' </summary>
    Private Function GetCardDBInfo(ByVal WhichCard As String, ByRef CardInfo As String, ByRef IsError As Boolean) As Boolean
        Dim db As clsDB.clsDatabase
        Dim fldArr As New ArrayList
        Dim sSQL As String
        Dim blnValue As Boolean = True
        Dim CardInfoTmp As String = ""


        sSQL = "SELECT IMX_Cards.Issued_Date, IMX_Cards.Issued_Time, " & _
                "IMX_Cards.Card_Type, Personnel.Name, " & _
                "IMX_Cards.Managed_CardNo, IMX_Cards.Issued_By " & _
                "FROM IMX_Cards INNER JOIN Personnel " & _
                "ON IMX_Cards.Staff_ID = Personnel.StaffNo " & _
                "WHERE IMX_Cards.CardNo = '" & Replace(WhichCard, "'", "''") & "'"

        db = New clsDB.clsDatabase

        db.DBServer = DBPath

        Try
            If Not db.ExecuteSQLQuery(sSQL, fldArr) Then
                MsgBox("Failed to retrieve card information from database", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
                mLog.WriteErrLog(0, "fIMXcessModule - GetCardDBInfo : Retrieve of card information failed <" & sSQL & ">")
                IsError = True
                Return False
            End If

            If fldArr.Count > 0 Then
                Dim strInfo() As String = fldArr(0).ToString.Split("|")

                CardInfoTmp = "Card Issued Date : " & RetrieveDateWithFormat(strInfo(0).Trim()) & ";" & _
                        "Card Issued Time : " & RetrieveTimeWithFormat(strInfo(1).Trim()) & ";" & _
                        "Card Type : " & RetrieveCardTypeDesc(strInfo(2).Trim()) & ";" & _
                        "Issued to : " & strInfo(3).Trim() & ";"


                ' Only blocking ("CB") and unblocking ("CU") cards carry a target card number.
                ' These are the same codes that GetCardTypeDesc assigns to CurrentCardType.
                If strInfo(2).Trim() = "CB" Then
                    CardInfoTmp &= "Card No. to Block : " & strInfo(4).Trim() & ";"
                ElseIf strInfo(2).Trim() = "CU" Then
                    CardInfoTmp &= "Card No. to Unblock : " & strInfo(4).Trim() & ";"
                End If


                CardInfoTmp &= "Card Issued By : " & strInfo(5).Trim() & ";"
            Else
                CardInfoTmp = "No records found in database"
                IsError = False
                blnValue = False
            End If

        Catch ex As Exception
            mLog.WriteErrLog(0, "fIMXcessModule - GetCardDBInfo : " & ex.Message)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            IsError = True
            blnValue = False
        Finally
            db.Close()
        End Try

        CardInfo = CardInfoTmp

        Return blnValue
    End Function


    ''' <summary>
    ''' Returns display text for a card type and, as a side effect, stores the matching two-letter
    ''' code in CurrentCardType. An invalid type and any unlisted value both map to "C0" with the
    ''' text "Empty Card".
    ''' </summary>
    Private Function GetCardTypeDesc(ByVal WhichCardType As LORVARENHotelAccV2.CardType) As String
        Dim CardDesc As String = ""

        Select Case WhichCardType
            Case LORVARENHotelAccV2.CardType.CardType_Auth
                CurrentCardType = "CA"
                CardDesc = "Authorize Card"

            Case LORVARENHotelAccV2.CardType.CardType_Blocking
                CurrentCardType = "CB"
                CardDesc = "Blocking Card"

            Case LORVARENHotelAccV2.CardType.CardType_Program
                CurrentCardType = "CP"
                CardDesc = "Programming Card"

            Case LORVARENHotelAccV2.CardType.CardType_UnblockAll
                CurrentCardType = "CZ"
                CardDesc = "Unblocking All Card"

            Case LORVARENHotelAccV2.CardType.CardType_Unblock
                CurrentCardType = "CU"
                CardDesc = "Unblocking Card"

            Case LORVARENHotelAccV2.CardType.CardType_User
                CurrentCardType = "CG"
                CardDesc = "User Card"

            Case LORVARENHotelAccV2.CardType.CardType_Security
                CurrentCardType = "CS"
                CardDesc = "Security Card"

            Case LORVARENHotelAccV2.CardType.CardType_Invalid
                CurrentCardType = "C0"
                CardDesc = "Empty Card"

            Case Else
                CurrentCardType = "C0"
                CardDesc = "Empty Card"

        End Select

        Return CardDesc
    End Function

    ''' <summary>
    ''' Decodes comma-separated card data into ";"-separated display text. Field 0 is not read by
    ''' any branch. A programming card needs at least 21 fields: date, time and release time in
    ''' fields 1 to 3, timer sets in fields 5 to 12, and timezone sets in fields 13 to 20. Fewer
    ''' fields throw here, because there is no handler in this method.
    ''' </summary>
    Private Function GetCardInformation(ByVal CardType As LORVARENHotelAccV2.CardType, ByVal CardData As String) As String
        Dim CardInformation As String = ""
        Dim strInfo() As String = CardData.Split(",")

        Dim ProgDate, ProgTime As String
        Dim ProgReleaseTime As String
        Dim ProgTimerData As String = ""
        Dim ProgTimezoneData As String = ""
        Dim AccData As String

        Select Case CardType
            Case LORVARENHotelAccV2.CardType.CardType_Program
                ProgDate = GetProgrammingDate(strInfo(1))

                ProgTime = RetrieveTimeWithFormat(strInfo(2))

                ProgReleaseTime = strInfo(3)

                ProgTimerData = GetTimerValue(1, strInfo(5)) & GetTimerValue(2, strInfo(6)) & GetTimerValue(3, strInfo(7)) & GetTimerValue(4, strInfo(8)) & _
                                    GetTimerValue(5, strInfo(9)) & GetTimerValue(6, strInfo(10)) & GetTimerValue(7, strInfo(11)) & GetTimerValue(8, strInfo(12))

                ProgTimezoneData = GetTimezoneValue(1, strInfo(13)) & GetTimezoneValue(2, strInfo(14)) & GetTimezoneValue(3, strInfo(15)) & GetTimezoneValue(4, strInfo(16)) & _
                                    GetTimezoneValue(5, strInfo(17)) & GetTimezoneValue(6, strInfo(18)) & GetTimezoneValue(7, strInfo(19)) & GetTimezoneValue(8, strInfo(20))

                ' "Programming Timer : ;" produces a heading row with no value. Each timer and
                ' timezone piece already ends in ";", so every set lands on its own row.
                CardInformation = "Programming Date : " & ProgDate & ";Programming Time : " & ProgTime & _
                                  ";Lock Release Time : " & ProgReleaseTime & ";Programming Timer : ;" & ProgTimerData & _
                                  ";Programming Timezone : ;" & ProgTimezoneData

            Case LORVARENHotelAccV2.CardType.CardType_Blocking
                CardInformation = "Card No. to Block : " & strInfo(1)

            Case LORVARENHotelAccV2.CardType.CardType_Unblock
                CardInformation = "Card No. to Unblock : " & strInfo(1)

            Case LORVARENHotelAccV2.CardType.CardType_User
                Dim ExpDate, ExpTime, FloorSel, OpenTimer As String
                ExpDate = RetrieveDateWithFormat(strInfo(1))
                ExpTime = RetrieveTimeWithFormat(strInfo(2))

                ' Field 5 is displayed under the "Card PIN" label. Field 6 holds the floor bits
                ' and field 7 the 32-character accessibility string built the same way as in
                ' RetrieveDoorAccessibility.
                OpenTimer = strInfo(5)
                FloorSel = ConvertBinaryToValues(strInfo(6))
                AccData = GetAccessibilityValue(strInfo(7))

                CardInformation = "Card Expiry Date : " & ExpDate & ";Card Expiry Time : " & ExpTime & ";" & _
                                    "Card PIN : " & OpenTimer & ";Card Floor Selection : " & FloorSel & ";" & _
                                    "Card Accessibility : ;" & AccData

            Case Else
                CardInformation = ""

        End Select

        Return CardInformation
    End Function

    ''' <summary>
    ''' Expects at least 32 characters. Reversing the string puts device 1 at index 0. Each
    ''' character becomes two digits: "F" becomes "01", "0" becomes "02", and a digit d becomes d +
    ''' 2, so "3" gives "05". Any other character makes CInt throw.
    ''' </summary>
    Private Function GetAccessibilityValue(ByVal AccessibilityData As String) As String
        Dim AccData As String = ""
        Dim I As Integer
        Dim strRev As String = StrReverse(AccessibilityData)
        Dim strAcc As String = ""

        For I = 0 To 31

            If strRev(I) = "F" Then
                strAcc &= "01"

            ElseIf strRev(I) = "0" Then
                strAcc &= "02"

            Else
                Dim strTmp As String = strRev(I)
                strAcc &= String.Format("{0:00}", CInt(strTmp) + 2)
            End If

        Next


        For I = 0 To 15
            AccData &= "Dev_" & String.Format("{0:00}", I * 2 + 1) & " : " & Mid(strAcc, I * 4 + 1, 2) & _
                        "    Dev_" & String.Format("{0:00}", (I * 2 + 2)) & " : " & Mid(strAcc, I * 4 + 3, 2) & ";"
        Next

        Return AccData
    End Function

    Private Function GetTimerValue(ByVal WhichSet As Integer, ByVal TimerData As String) As String
        Dim strData As String = StrReverse(TimerData)

        ' Reads TimerData as given, with characters 1 to 4 as the start interval and characters 5
        ' to 8 as the end interval.
        Return "Timer Set " & WhichSet.ToString() & " : Start Interval <" & Mid(TimerData, 1, 4) & "> End Interval <" & Mid(TimerData, 5, 4) & ">;"
    End Function

    ''' <summary>
    ''' Uses the same character mapping as GetAccessibilityValue but without reversing. The first
    ''' eight characters become Mon to Sun and Hol, two digits each, so "F03" starts "Mon - 01 Tue -
    ''' 02 Wed - 05". With shorter input, the later days come out empty.
    ''' </summary>
    Private Function GetTimezoneValue(ByVal WhichSet As Integer, ByVal TimezoneData As String)
        Dim strTmz As String = ""
        Dim I As Integer
        Dim strTmp As String

        For I = 0 To TimezoneData.Length - 1
            If TimezoneData(I) = "F" Then
                strTmz &= "01"

            ElseIf TimezoneData(I) = "0" Then
                strTmz &= "02"

            Else
                strTmp = TimezoneData(I)
                strTmz &= String.Format("{0:00}", (CInt(strTmp) + 2))

            End If
        Next

        Return "Timezone Set " & WhichSet.ToString() & " : Mon - " & Mid(strTmz, 1, 2) & _
                    "  Tue - " & Mid(strTmz, 3, 2) & "  Wed - " & Mid(strTmz, 5, 2) & "  Thu - " & Mid(strTmz, 7, 2) & _
                    "  Fri - " & Mid(strTmz, 9, 2) & "  Sat - " & Mid(strTmz, 11, 2) & " Sun - " & Mid(strTmz, 13, 2) & _
                    "  Hol - " & Mid(strTmz, 15, 2) & ";"
    End Function

    ''' <summary>
    ''' sDate is laid out as a two-digit weekday number, a two-digit year that is prefixed with
    ''' "20", a two-digit month and a two-digit day. Weekday 1 is Monday through 7 for Sunday. Any
    ''' other number leaves the name empty, so the result starts with ", ". A non-numeric weekday
    ''' makes CInt throw.
    ''' </summary>
    Private Function GetProgrammingDate(ByVal sDate As String) As String
        Dim DayOfWeekNo, YY, MM, DD, TempDate, DayName As String

        DayOfWeekNo = Mid(sDate, 1, 2)
        YY = "20" & Mid(sDate, 3, 2)
        MM = Mid(sDate, 5, 2)
        DD = Mid(sDate, 7, 2)


        TempDate = RetrieveDateWithFormat(YY & MM & DD)
        DayName = ""

        Select Case CInt(DayOfWeekNo)
            Case 1
                DayName = "Monday"
            Case 2
                DayName = "Tuesday"
            Case 3
                DayName = "Wednesday"
            Case 4
                DayName = "Thursday"
            Case 5
                DayName = "Friday"
            Case 6
                DayName = "Saturday"
            Case 7
                DayName = "Sunday"
            Case Else
                DayName = ""
        End Select

        Return DayName & ", " & TempDate

    End Function

End Class
