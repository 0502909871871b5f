' Turns a three-letter command code and a fixed-layout data string into a request string for one
' of two device libraries. GetLAC500Command handles the lift controller. It slices Data into
' fixed-position fields with Mid, and for card adds it uses the stored firmware version of the
' addressed bus and unit to choose the call. GetIOB500Command handles only polling and device
' information for the I/O board. Both functions log any exception and return an empty string when
' no request was built.
Partial Module MProcesses

#Region "Variables"
#End Region

#Region "Functions"


    ''' <summary>
    ''' Returns the lift controller request for Command, or "" for an unknown code, the SSE and SSF
    ''' codes, a CCA payload of another length, or any failure. Fields come from 1-based Mid
    ''' offsets, so a short Data yields shorter or empty fields rather than an error.
    ''' </summary>
    Private Function GetLAC500Command(ByVal Command As String, ByVal Data As String, ByVal WhichBus As Integer, ByVal WhichUnit As Integer) As String

        ' Stays "" unless a library call completes, so a thrown exception also makes the function
        ' return "".
        Dim ReturnData As String = ""

        Dim MDate As String, MTime As String, InputTZ As String, OpenTime As String, CloseTime As String, CardID As String
        Dim Facility As String, Expiry As String, StrDay1 As String, StrEnable As String, StrLift As String
        Dim FmtCardNo As String, FmtFacility As String, FmtExpiry As String, FmtOption As String
        Dim TimeZoneUse As String, StrFloorZone As String, TimeZoneNo As String
        Dim TimeZoneDay As String, Floor As String, NewNumTran As String, NewBegTran As String
        Dim StrUnlock As String, StrFloor As String
        Dim MGetLAC500Cmd As New LAC500Lib

        Try
            ' Literal codes are tested in order, so PollTransactCmd and MovePointerCmd only match
            ' if no earlier literal equals their value.
            Select Case Command
                Case "SCS"
                    ReturnData = MGetLAC500Cmd.ColdStart()
                Case "TDT"
                    ' Expects at least 13 characters: a 7-character date followed by a 6-character
                    ' time.
                    MDate = Mid(Data, 1, 7)
                    MTime = Mid(Data, 8, 6)
                    ReturnData = MGetLAC500Cmd.SetDateTime(MDate, MTime)
                Case "TTZ"
                    ' The 11-character layout is a 2-character zone, a 1-character field, then
                    ' 4-character open and close times.
                    TimeZoneUse = Mid(Data, 1, 2)
                    InputTZ = Mid(Data, 3, 1)
                    OpenTime = Mid(Data, 4, 4)
                    CloseTime = Mid(Data, 8, 4)
                    ReturnData = MGetLAC500Cmd.SetTimezone(TimeZoneUse, InputTZ, OpenTime, CloseTime)
                Case "CCA"
                    ' These slices follow the 14-character layout, but each length branch below
                    ' slices Data again before any call.
                    CardID = Mid(Data, 1, 6)
                    Facility = Mid(Data, 7, 4)
                    Expiry = Mid(Data, 11, 2)
                    StrFloor = Mid(Data, 13, 2)
                    ' A 16-character payload carries a 6-character facility. For example,
                    ' "123456ABCDEF0105" gives card 123456, facility ABCDEF, expiry 01 and floor
                    ' 05.
                    If Data.Length = 16 Then
                        ' With no recorded version, the extended AddCardExpiry form is sent.
                        If LACDeviceVersion(WhichBus, WhichUnit) = "" Then
                            MLog.WriteLog(2, "<MProcesses: GetLAC500Command> Error : Lift Controller Version is Unknown, default card command will be sent")

                            CardID = Mid(Data, 1, 6)
                            Facility = Mid(Data, 7, 6)
                            Expiry = Mid(Data, 13, 2)
                            StrFloor = Mid(Data, 15, 2)
                            ReturnData = MGetLAC500Cmd.AddCardExpiry(CardID, Facility, Expiry, StrFloor)
                        Else
                            ' Below 300 only 4 facility characters are sent. In the example above
                            ' this is "CDEF", positions 9 to 12, and the first two facility
                            ' characters are dropped.
                            If LACDeviceVersion(WhichBus, WhichUnit) < 300 Then
                                ' Just use the Facility Code and ignore the other 2 characters for now.
                                CardID = Mid(Data, 1, 6)
                                Facility = Mid(Data, 9, 4)
                                Expiry = Mid(Data, 13, 2)
                                StrFloor = Mid(Data, 15, 2)
                                ReturnData = MGetLAC500Cmd.AddCard(CardID, Facility, Expiry, StrFloor)
                            ElseIf LACDeviceVersion(WhichBus, WhichUnit) >= 300 Then
                                CardID = Mid(Data, 1, 6)
                                Facility = Mid(Data, 7, 6)
                                Expiry = Mid(Data, 13, 2)
                                StrFloor = Mid(Data, 15, 2)
                                ReturnData = MGetLAC500Cmd.AddCardExpiry(CardID, Facility, Expiry, StrFloor)
                            End If
                        End If
                    ElseIf Data.Length = 14 Then
                        CardID = Mid(Data, 1, 6)
                        Facility = Mid(Data, 7, 4)
                        Expiry = Mid(Data, 11, 2)
                        StrFloor = Mid(Data, 13, 2)
                        If LACDeviceVersion(WhichBus, WhichUnit) = "" OrElse LACDeviceVersion(WhichBus, WhichUnit) >= 300 Then
                            ' Firmware 300 and up, or an unknown version, expects a 6-character
                            ' facility, so "01" is appended, turning ABCD into ABCD01.
                            Facility = Facility & "01"
                            ReturnData = MGetLAC500Cmd.AddCardExpiry(CardID, Facility, Expiry, StrFloor)
                        Else
                            ReturnData = MGetLAC500Cmd.AddCard(CardID, Facility, Expiry, StrFloor)
                        End If
                    End If
                ' The whole Data string is passed as the card ID, with no slicing or length check.
                Case "CCD"
                    CardID = Data
                    ReturnData = MGetLAC500Cmd.DeleteCard((CardID))
                Case "CCR"
                    CardID = Data
                    ReturnData = MGetLAC500Cmd.DownloadAllCard((CardID))
                Case "CCC"
                    ReturnData = MGetLAC500Cmd.ClearCardDatabase()
                ' Matched by the PollTransactCmd value rather than a literal, which is the same
                ' value GetIOB500Command checks.
                Case PollTransactCmd
                    ReturnData = MGetLAC500Cmd.PollTransaction()
                Case MovePointerCmd
                    ReturnData = MGetLAC500Cmd.MovePointer()
                Case "APD"
                    ReturnData = MGetLAC500Cmd.DownloadPointer()
                Case "APE"
                    ' Reads a 4-character transaction count, then a 4-character starting position.
                    NewNumTran = Mid(Data, 1, 4)
                    NewBegTran = Mid(Data, 5, 4)
                    ReturnData = MGetLAC500Cmd.EditPointer(NewNumTran, NewBegTran)
                Case "ATA"
                    ReturnData = MGetLAC500Cmd.DownloadAllTransacton()
                Case "ATX"
                    ReturnData = MGetLAC500Cmd.ClearAllTransaction()
                Case "TLT"
                    StrUnlock = Data
                    ReturnData = MGetLAC500Cmd.SetFloorReleaseTime((StrUnlock))
                Case "SDI"
                    ReturnData = MGetLAC500Cmd.GetDeviceInformation()
                ' These codes are accepted but build nothing, so the caller gets "".
                Case "SSE", "SSF"
                Case "THO"
                    ' Reads a 2-character floor field, then a 4-character time zone number.
                    StrFloor = Mid(Data, 1, 2)
                    TimeZoneNo = Mid(Data, 3, 4)
                    ReturnData = MGetLAC500Cmd.SetHoliday((StrFloor), (TimeZoneNo))
                Case "TTX"
                    ReturnData = MGetLAC500Cmd.ClearAllTimezone()
                Case "THX"
                    ReturnData = MGetLAC500Cmd.ClearHoliday()
                ' Besides building the request, this stores the 2-character flag in CmdData and
                ' the rest of Data in SendCmdUser, which live outside this function.
                Case "CCX"
                    StrEnable = Mid(Data, 1, 2)
                    ReturnData = MGetLAC500Cmd.CardDatabaseUse((StrEnable))
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)

                Case "SCC"
                    ' The customer code uses a 2-character card number field and a 3-character
                    ' facility field, which differs from the 2-character fields used by CFT.
                    FmtCardNo = Mid(Data, 1, 2)
                    FmtFacility = Mid(Data, 3, 3)
                    ReturnData = MGetLAC500Cmd.SetCustomerCode((FmtCardNo), (FmtFacility))
                Case "TUZ"
                    TimeZoneUse = Mid(Data, 1, 2)
                    TimeZoneDay = Mid(Data, 3, 4)
                    InputTZ = Mid(Data, 7, 4)
                    ReturnData = MGetLAC500Cmd.SetUnlockTimezone((TimeZoneUse), (TimeZoneDay), (InputTZ))
                Case "CUE"
                    StrEnable = Data
                    ReturnData = MGetLAC500Cmd.SetEnableUnlockTimezone((StrEnable))
                ' The 18-character layout is enable (2), zone number (4), open (4), close (4) and
                ' day (4).
                Case "TTM"
                    StrEnable = Mid(Data, 1, 2)
                    TimeZoneNo = Mid(Data, 3, 4)
                    OpenTime = Mid(Data, 7, 4)
                    CloseTime = Mid(Data, 11, 4)
                    TimeZoneDay = Mid(Data, 15, 4)
                    ReturnData = MGetLAC500Cmd.SetTimer((StrEnable), (TimeZoneNo), (OpenTime), (CloseTime), (TimeZoneDay))

                Case "TTN"
                    ' Reads a 2-character day field and up to 16 characters of zone data.
                    StrDay1 = Mid(Data, 1, 2)
                    TimeZoneUse = Mid(Data, 3, 16)
                    ReturnData = MGetLAC500Cmd.SetNewTimezone((StrDay1), (TimeZoneUse))
                Case "LFZ"
                    Floor = Mid(Data, 1, 2)
                    StrFloorZone = Mid(Data, 3, 16)
                    ReturnData = MGetLAC500Cmd.SetFloorzone((Floor), (StrFloorZone))
                Case "LFS"
                    Floor = Mid(Data, 1, 2)
                    ' The floor selection takes up to 66 characters after the 2-character floor
                    ' number.
                    StrFloor = Mid(Data, 3, 66)
                    ReturnData = MGetLAC500Cmd.SetFloorSelection((Floor), (StrFloor))
                Case "CCT"
                    ReturnData = MGetLAC500Cmd.GetCardCount()
                Case "CFT"
                    FmtCardNo = Mid(Data, 1, 2)
                    FmtFacility = Mid(Data, 3, 2)
                    FmtExpiry = Mid(Data, 5, 2)
                    FmtOption = Mid(Data, 7, 2)
                    ReturnData = MGetLAC500Cmd.SetCardFormat((FmtCardNo), (FmtFacility), (FmtExpiry), FmtOption)
                Case "SSC"
                    StrEnable = Mid(Data, 1, 2)
                    ReturnData = MGetLAC500Cmd.SecurityEnable((StrEnable))
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)

                ' Uses the first 64 characters as the floor unlock map, and anything after
                ' position 64 becomes SendCmdUser.
                Case "SUI"
                    StrLift = Mid(Data, 1, 64)
                    ReturnData = MGetLAC500Cmd.UnlockIndFloor((StrLift))
                    CmdData = Mid(Data, 1, 64)
                    SendCmdUser = Mid(Data, 65)
                Case Else
                    ReturnData = ""
            End Select
        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: GetLAC500Command> Error : " & ex.Message)
        End Try

        Return ReturnData

    End Function

    ''' <summary>
    ''' Returns the I/O board request for polling or device information, and "" for every other code
    ''' or on an exception.
    ''' </summary>
    Public Function GetIOB500Command(ByVal Command As String, ByVal Data As String, ByVal WhichBus As Integer, ByVal WhichUnit As Integer) As String

        Dim ReturnData As String = ""
        Dim MGetIOB500Cmd As New IOB500Lib.IOB500Lib

        Try

            ' Without a Case Else, unmatched codes leave ReturnData at "".
            Select Case Command
                Case PollTransactCmd
                    Dim IODevID As String
                    ' Mid from position 1 with no length takes the whole of Data as the device ID.
                    IODevID = Mid(Data, 1)
                    ReturnData = MGetIOB500Cmd.PollTransaction((IODevID))
                Case "SDI"
                    ReturnData = MGetIOB500Cmd.GetDeviceInformation()
            End Select
        Catch ex As Exception
            MLog.WriteLog(2, "<MProcesses: GetIOB500Command> Error : " & ex.Message)
        End Try

        Return ReturnData

    End Function

#End Region

End Module
