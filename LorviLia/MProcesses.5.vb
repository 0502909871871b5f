' Builds the command string for a DAC100Lib device from a three-letter command code and a packed,
' fixed-width data string. Each Case cuts Data into fields by character position with Mid, passes
' them to the matching DAC100Lib method, and returns that method's result. Some codes also store
' parts of Data in the module-level SendCmdUser and CmdData, so after a call those values hold the
' latest command's user and option. Unknown or unhandled codes, and any exception, give an empty
' string.
Imports MSWinsockLib
Imports MSSQLLib
Imports TCPLib
Imports KeyLib
Imports System.Math
Imports DAC100
Imports DAC200
Imports CPA300
Imports LAC500
Imports System.IO.Ports
Imports IOB500Lib

Partial Module MProcesses


#Region "Local Variables"

    'DAC100 Commands

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Mid is 1-based and returns a shorter or empty piece instead of failing when Data is too
    ''' short, so malformed input reaches the device method as truncated fields rather than raising
    ''' here.
    ''' </summary>
    Private Function GetDAC100Command(ByVal Command As String, ByVal Data As String) As String

        ' Set first so that an empty string is returned when a Case sets nothing or an exception
        ' jumps to the Catch.
        GetDAC100Command = ""

        ' A new device object is created on every call, so this function carries no device state
        ' from one command to the next.
        Dim ClsDevice As New DAC100Lib

        Try
            Select Case Command
                Case "SCS"
                    GetDAC100Command = ClsDevice.ColdStart()
                Case "TDT"
                    ' The date is characters 1-7 and the time is 8-13, so a 13-character Data
                    ' splits into a 7-character date and a 6-character time.
                    Dim Dat As String = Mid(Data, 1, 7)
                    Dim Time As String = Mid(Data, 8, 6)
                    GetDAC100Command = ClsDevice.SetDateTime(Dat, Time)
                Case "TTZ"
                    ' The layout is start day at 1-2, one flag character at 3, start time at 4-7
                    ' and end time at 8-11, so Data should be 11 characters long.
                    Dim StartDay As String = Mid(Data, 1, 2)
                    Dim Flag As String = Mid(Data, 3, 1)
                    Dim StartTime As String = Mid(Data, 4, 4)
                    Dim EndTime As String = Mid(Data, 8, 4)
                    GetDAC100Command = ClsDevice.SetTimezone(StartDay, Flag, StartTime, EndTime)
                Case "CCA"
                    ' For example, Data "123456987601" gives card "123456", PIN "9876" and APB
                    ' "01".
                    Dim CardData As String = Mid(Data, 1, 6)
                    Dim CardPIN As String = Mid(Data, 7, 4)
                    Dim CardAPB As String = Mid(Data, 11, 2)
                    GetDAC100Command = ClsDevice.AddCard(CardData, CardPIN, CardAPB)
                Case "CCD"
                    Dim CardData As String = Data
                    GetDAC100Command = ClsDevice.DeleteCard(CardData)
                Case "CCC"
                    GetDAC100Command = ClsDevice.ClearCardDatabase()
                ' These two Cases compare against the current values of PollTransactCmd and
                ' MovePointerCmd, not fixed literals, so the codes they match depend on those
                ' members.
                Case PollTransactCmd
                    GetDAC100Command = ClsDevice.PollTransaction()
                Case MovePointerCmd
                    GetDAC100Command = ClsDevice.MovePointer()
                Case "APD"
                    GetDAC100Command = ClsDevice.DownloadPointer()
                Case "APE"
                    ' The transaction count and the start position are four characters each, at
                    ' 1-4 and 5-8.
                    Dim NewNumTran As String = Mid(Data, 1, 4)
                    Dim NewBegTran As String = Mid(Data, 5, 4)
                    GetDAC100Command = ClsDevice.EditPointer(NewNumTran, NewBegTran)
                Case "ATA"
                    GetDAC100Command = ClsDevice.DownloadAllTransacton()
                Case "ATX"
                    GetDAC100Command = ClsDevice.ClearAllTransaction()

                Case "CPR"
                    GetDAC100Command = ClsDevice.PulseLockRelease()
                    ' The whole Data is kept as the user for this command and is not sent to the
                    ' device.
                    SendCmdUser = Data
                Case "TLT"
                    Dim LockRelTime As String = Data
                    GetDAC100Command = ClsDevice.EditLockReleaseTime(LockRelTime)
                Case "TDL"
                    Dim DoorLeftOpen As String = Data
                    GetDAC100Command = ClsDevice.EditDoorLeftOpenTime(DoorLeftOpen)
                Case "CAU"
                    Dim EnableControl As String = Data
                    GetDAC100Command = ClsDevice.EnableAPB(EnableControl)
                Case "SDI"
                    GetDAC100Command = ClsDevice.GetDeviceInformation()
                Case "CAE"
                    Dim CardData As String = Mid(Data, 1, 6)
                    Dim CardAPB As String = Mid(Data, 7, 2)
                        ' A CardAPB other than 00 to 03 leaves APB at the enum's default zero
                        ' value, and that value is still passed to CardAPBUpdate.
                        Dim APB As DAC100Lib.APBUpdateType
                        Select Case CardAPB
                            Case "00"
                                APB = DAC100Lib.APBUpdateType.NoChange
                            Case "01"
                                APB = DAC100Lib.APBUpdateType.SetAPB
                            Case "02"
                                APB = DAC100Lib.APBUpdateType.ResetAPB
                            Case "03"
                                APB = DAC100Lib.APBUpdateType.DisableCard
                        End Select
                        GetDAC100Command = ClsDevice.CardAPBUpdate(CardData, APB)
                        ' Everything from character 9 onward is the user. For example, "12345601"
                        ' with nothing after it gives an empty user, so the fixed padded
                        ' placeholder below is used instead.
                        SendCmdUser = Mid(Data, 9)
                        CmdData = CardAPB
                        If SendCmdUser = "" Then
                            SendCmdUser = "                   DORRATIA"
                        End If
                Case "CAP"
                    GetDAC100Command = ClsDevice.ResetAllCardAPB()
                ' SSE and SSF both leave the result empty. SSE has no body, and VB does not fall
                ' through to the next Case.
                Case "SSE"
                Case "SSF"
                    ' No Need, Because it's controller command
                Case "THO"
                    Dim Month As String = Mid(Data, 1, 2)
                    Dim Days As String = Mid(Data, 3, 4)
                    GetDAC100Command = ClsDevice.SetHoliday(Month, Days)
                Case "CAR"
                    GetDAC100Command = ClsDevice.AlarmRelease()
                Case "CDX"
                    Dim BitNumber As String = Data
                    GetDAC100Command = ClsDevice.DisableDoorSensor(BitNumber)
                Case "TTX"
                    GetDAC100Command = ClsDevice.ClearAllTimezone()
                Case "THX"
                    GetDAC100Command = ClsDevice.ClearHoliday()
                Case "CCX"
                    Dim DatabaseSelection As String = Mid(Data, 1, 2)
                    GetDAC100Command = ClsDevice.CardDatabaseUse(DatabaseSelection)
                    ' CCX and SSC split Data the same way. The first two characters are both the
                    ' device option and CmdData, and the rest from character 3 becomes the user.
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)
                Case "CPE"
                    Dim Enable As String = Data
                    GetDAC100Command = ClsDevice.EnableCardPIN(Enable)
                Case "TPZ"
                    ' The fields are one flag character at 1, a four-character option at 2-5 and a
                    ' four-character PIN at 6-9.
                    Dim PinTimeZoneDisTimeZone As String = Mid(Data, 1, 1)
                    Dim OptionNumber As String = Mid(Data, 2, 4)
                    Dim CardPIN As String = Mid(Data, 6, 4)
                    GetDAC100Command = ClsDevice.PINDisableTimezone(PinTimeZoneDisTimeZone, OptionNumber, CardPIN)
                Case "SCC"
                    Dim Option1 As String = Mid(Data, 1, 2)
                    Dim CardCode As String = Mid(Data, 3, 3)
                    GetDAC100Command = ClsDevice.SetCustomerCode(Option1, CardCode)
                Case "CPA"
                    Dim Option1 As String = Mid(Data, 1, 2)
                    Dim PinOnlyCode As String = Mid(Data, 3, 4)
                    GetDAC100Command = ClsDevice.SetPINOnlyCode(Option1, PinOnlyCode)
                Case "CPX"
                    GetDAC100Command = ClsDevice.ClearPINOnlyCode()
                Case "TUZ"
                    Dim TimeZoneNumber As String = Mid(Data, 1, 2)
                    Dim Flag As String = Mid(Data, 3, 4)
                    Dim Bitmaps As String = Mid(Data, 7, 4)
                    GetDAC100Command = ClsDevice.SetUnlockTimezone(TimeZoneNumber, Flag, Bitmaps)
                Case "CUE"
                    Dim TimezoneNumber As String = Data
                    GetDAC100Command = ClsDevice.SetEnableUnlockTimezone(TimezoneNumber)
                Case "CEO"
                    Dim OptionNumber As String = Mid(Data, 1, 2)
                    Dim Eventnumber As String = Mid(Data, 3, 2)
                    GetDAC100Command = ClsDevice.SetEventOutput(OptionNumber, Eventnumber)
                Case "SSC"
                    Dim Option1 As String = Mid(Data, 1, 2)
                    GetDAC100Command = ClsDevice.SecurityEnable(Option1)
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)
                Case "SKP"
                    Dim KeyPadType As String = Data
                    GetDAC100Command = ClsDevice.SetKeypadType(KeyPadType)
                Case "TTM"
                    ' Eighteen characters hold five fields: the timer number at 1-2, then four
                    ' 4-character fields starting at 3, 7, 11 and 15.
                    Dim TimerNumber As String = Mid(Data, 1, 2)
                    Dim OnSched As String = Mid(Data, 3, 4)
                    Dim OffSched As String = Mid(Data, 7, 4)
                    Dim OnTime As String = Mid(Data, 11, 4)
                    Dim OffTime As String = Mid(Data, 15, 4)
                    GetDAC100Command = ClsDevice.SetTimer(TimerNumber, OnSched, OffSched, OnTime, OffTime)
                Case "TTN"
                    Dim TimezoneNumber As String = Mid(Data, 1, 2)
                    ' The flag list is 16 characters starting at position 3, so Data should be 18
                    ' characters long.
                    Dim FlagList As String = Mid(Data, 3, 16)
                    GetDAC100Command = ClsDevice.SetNewTimezone(TimezoneNumber, FlagList)
                Case "PET"
                    Dim Option1 As String = Data
                    GetDAC100Command = ClsDevice.EnablePushButtonTZ(Option1)
                Case "PTZ"
                    Dim DoorNumber As String = Mid(Data, 1, 2)
                    Dim TimezoneNumber As String = Mid(Data, 3, 4)
                    Dim Options As String = Mid(Data, 7, 4)
                    GetDAC100Command = ClsDevice.SetPushButtonTZ(DoorNumber, TimezoneNumber, Options)
                ' An unknown code returns empty, the same as a failure, so callers cannot tell the
                ' two apart from the return value alone.
                Case Else
                    GetDAC100Command = ""
            End Select
        Catch ex As Exception
            ' The exception is logged and not rethrown. The function then returns whatever
            ' GetDAC100Command held, which is empty unless it was assigned before the failing
            ' step.
            MLog.WriteLog(LogType.Penting, "<MProcesses: GetDAC100Command> Error : " & ex.Message)
        End Try

    End Function

#End Region

End Module
