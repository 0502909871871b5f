Imports System.Threading
Imports TCPLib.MTCPLib
Imports KeyLib.CKey.KeyCommand
Imports MSSQLLib.CSQL_ODBC

Imports DAC100.DAC100Lib
Imports DAC200.DAC200Lib
Imports CPA300.CPA300Lib
Imports LAC500.LAC500Lib

Imports ServerConfig.ServerCfgXML.ConfigRec


Partial Module MProcesses

    'Polling for Activity Log Transaction after Download Pointer APD<--

#Region "Front End to Door Module.dll"

    ''' <summary>
    ''' Get the specific DAC-200 Door Module DLL Commands 
    ''' </summary>
    Private Function GetDAC200Command(ByVal Command As String, ByVal Data As String, _
                                       ByVal WhichBus As Integer, ByVal WhichUnit As Integer)
        Dim FunctCmd As String = ""
        ' A new library instance is created for each call, so nothing built here outlives one
        ' command.
        Dim FunctDAC200 As New DAC200Lib
        Try

            ' Command codes not listed here return an empty string, meaning no device frame was
            ' built.
            Select Case Command
                Case "SCS"
                    FunctCmd = FunctDAC200.ColdStart()
                Case "TDT"
                    Dim Date1 As String = ""
                    Dim Time1 As String = ""
                    ' Mid is 1-based and never throws on short input, so a truncated Data yields
                    ' short or empty fields. For example, a 13-character Data gives a 7-character
                    ' date (1-7) and a 6-character time (8-13).
                    Date1 = Mid(Data, 1, 7)
                    Time1 = Mid(Data, 8, 6)
                    FunctCmd = FunctDAC200.SetDateTime(Date1, Time1)

                Case "TTZ"  'Set Time Zone Date
                    Dim Index As String = ""
                    Dim Days As String = ""
                    Dim StartTime As String = ""
                    Dim EndTime As String = ""
                    ' The 11-character layout is a 2-character index, a 1-character day code, and
                    ' 4-character start and end times.
                    Index = Mid(Data, 1, 2)
                    Days = Mid(Data, 3, 1)
                    StartTime = Mid(Data, 4, 4)
                    EndTime = Mid(Data, 8, 4)
                    FunctCmd = FunctDAC200.SetTimezone(Index, Days, StartTime, EndTime)

                Case "CCA"  'card Add 
                    ' For this library the 12 characters split as 6 + 4 + 2. The CPA-300 uses the
                    ' same 12 characters as 6 + 6, so the same frame is cut differently per door
                    ' type.
                    Dim Data1 As String = Mid(Data, 1, 6)
                    Dim Data2 As String = Mid(Data, 7, 4)
                    Dim Data3 As String = Mid(Data, 11, 2)
                    FunctCmd = FunctDAC200.AddCard(Data1, Data2, Data3)

                Case "CCD"  'card Delete
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.DeleteCard(Data1)

                Case "CCR"  'card Read
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.DownloadAllCard(Data1)

                Case "CCC"  'card Clear
                    FunctCmd = FunctDAC200.ClearCardDatabase()


                ' The constant is shared with GetCPA300Command, so changing its value changes the
                ' code matched in both functions.
                Case PollTransactCmd    'card Poll
                    FunctCmd = FunctDAC200.PollTransaction()

                Case MovePointerCmd     'move pointer
                    FunctCmd = FunctDAC200.MovePointer()

                Case "APD"  'download pointer
                    FunctCmd = FunctDAC200.DownloadPointer()

                Case "APE"  'edit pointer 
                    ' The first four characters go in as the first argument, even though the
                    ' variable is named Data2. Argument order, not variable naming, decides what
                    ' the library receives.
                    Dim Data2 As String = Mid(Data, 1, 4)
                    Dim Data1 As String = Mid(Data, 5, 4)
                    FunctCmd = FunctDAC200.EditPointer(Data2, Data1)

                Case "ATA"  'download all transaction
                    FunctCmd = FunctDAC200.DownloadAllTransacton()

                Case "ATX"  'clear all transaction
                    FunctCmd = FunctDAC200.ClearAllTransaction()

                Case "CPR"  'Manual Lock Release on door1 
                    FunctCmd = FunctDAC200.PulseLockRelease()
                    ' For a lock release the whole of Data is the user name, because the command
                    ' carries no door fields.
                    SendCmdUser = Data

                Case "TLT"  'Edit Lock Release Time
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.EditLockReleaseTime(Data1)

                Case "TDL" ' Edit Door Left Open Alarm monitoring time
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.EditDoorLeftOpenTime(Data1)

                Case "CAU"  'Enable APB on Door 
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.EnableAPB(Data1)

                Case "SDI"  'get device information
                    FunctCmd = FunctDAC200.GetDeviceInformation()

                Case "CAE"  'Card APB update
                    Dim Data1 As String = Mid(Data, 1, 6)
                    Dim Data2 As String = Mid(Data, 7, 2)
                    ' Nothing here gives the enum's zero value. Any mode code other than "00" to
                    ' "03" is passed on with that default rather than being rejected.
                    Dim APBUpdateMode As DAC200Lib.APBUpdateType = Nothing
                    Select Case Data2
                        Case "00"
                            APBUpdateMode = DAC200Lib.APBUpdateType.SINGLE_DOOR
                        Case "01"
                            APBUpdateMode = DAC200Lib.APBUpdateType.ALLOTHER_DOOR
                        Case "02"
                            APBUpdateMode = DAC200Lib.APBUpdateType.ALL_DOORS_HAS_APB
                        Case "03"
                            APBUpdateMode = DAC200Lib.APBUpdateType.ALL_DOOR
                    End Select
                    FunctCmd = FunctDAC200.CardAPBUpdate(Data1, APBUpdateMode)
                    ' Everything after the 8-character card-and-mode block is the sending user's
                    ' name. Only CAE falls back to a default user when that tail is empty.
                    SendCmdUser = Mid(Data, 9)
                    ' CmdData and SendCmdUser are module-level values set only by some commands
                    ' (CAE, CCX, SSC, CPR). Every other command leaves whatever an earlier command
                    ' stored there.
                    CmdData = Data2
                    If SendCmdUser = "" Then
                        ' Default user for CAE when the control centre sends no name. Keep the
                        ' leading spaces, since this value stands in for a user field that
                        ' otherwise arrives as the raw tail of Data.
                        SendCmdUser = SystemUser
                    End If

                Case "CAP"  'Card APB Reset
                    FunctCmd = FunctDAC200.ResetAllCardAPB()

                Case "SSE", "SSF"   'Set Strike Enable / Set Strike Follow 
                    'Old Command --> Cannot Find

                Case "THO"  'Set Holiday Day (World Calendar)
                    ' The 6-character layout is a 2-character day followed by a 4-character
                    ' holiday field.
                    Dim DateDay As String = Mid(Data, 1, 2)
                    Dim DaysHoliday As String = Mid(Data, 3, 4)
                    FunctCmd = FunctDAC200.SetHoliday(DateDay, DaysHoliday)

                Case "CAR"  'Reset Alarm State 
                    FunctCmd = FunctDAC200.AlarmRelease

                Case "CDX"  'Disable Door Sensor during unlock period
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.DisableDoorSensor(Data1)

                Case "TTX"  'Clear All Timezone
                    FunctCmd = FunctDAC200.ClearAllTimezone()

                Case "THX"  'Clear Holiday
                    FunctCmd = FunctDAC200.ClearHoliday()

                Case "CCX"  'card database in use with None / 1 Byte / 2 Byte
                    ' Only the first two characters are the setting. The rest of Data is the
                    ' sending user, and it may be empty.
                    Dim Data1 As String = Mid(Data, 1, 2)
                    FunctCmd = FunctDAC200.CardDatabaseUse(Data1)
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)

                Case "CPE" 'Enable card PIN'
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.EnableCardPIN(Data1)

                Case "TPZ" 'Set pin disable timezone 
                    ' This timezone index is only 1 character, unlike the 2-character index used
                    ' by TTZ, so the start time begins at position 2.
                    Dim Index As String = Mid(Data, 1, 1)
                    Dim DataStart As String = Mid(Data, 2, 4)
                    Dim DataEnd As String = Mid(Data, 6, 4)
                    FunctCmd = FunctDAC200.PINDisableTimezone(Index, DataStart, DataEnd)

                Case "SCC" 'Set Customer Code'
                    Dim Data1 As String = Mid(Data, 1, 2)
                    Dim Data2 As String = Mid(Data, 3, 3)
                    FunctCmd = FunctDAC200.SetCustomerCode(Data1, Data2)

                Case "CPA" 'Set 4 Digit Pin-Only Code'
                    Dim Data1 As String = Mid(Data, 1, 2)
                    Dim Data2 As String = Mid(Data, 3, 4)
                    FunctCmd = FunctDAC200.SetPINOnlyCode(Data1, Data2)

                Case "CPX" 'Clear 4 Digit Pin-Only Code'
                    FunctCmd = FunctDAC200.ClearPINOnlyCode()

                Case "TUZ" 'Set Door Propped Timezone'
                    Dim Data1 As String = Mid(Data, 1, 2)
                    Dim Data2 As String = Mid(Data, 3, 4)
                    Dim Data4 As String = Mid(Data, 7, 4)
                    FunctCmd = FunctDAC200.SetUnlockTimezone(Data1, Data2, Data4)

                Case "CUE"  'Data is "Timezone#" 'Enable Door Unlock Timezone
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.SetEnableUnlockTimezone(Data1)

                Case "CEO"  'Set card event output
                    Dim Data1 As String = Mid(Data, 1, 2)
                    Dim Data2 As String = Mid(Data, 3, 2)
                    FunctCmd = FunctDAC200.SetEventOutput(Data1, Data2)

                Case "SSC" 'set Security Command
                    ' The first two characters are the security type and the remainder is the
                    ' user, as with CCX.
                    Dim Data1 As String = Mid(Data, 1, 2) 'Security Type
                    FunctCmd = FunctDAC200.SecurityEnable(Data1)
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)

                Case "SKP" 'Set keypad type
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.SetKeypadType(Data1)

                Case "TTM" 'Set Operation Mode Timer
                    ' The 18-character layout is a 2-character timezone, then four 4-character
                    ' times (positions 3, 7, 11 and 15).
                    Dim Data1 As String = Mid(Data, 1, 2) 'Timezone No
                    Dim Data2 As String = Mid(Data, 3, 4) 'Strike Delay Time
                    Dim Data3 As String = Mid(Data, 7, 4) 'Strike On Time
                    Dim Data4 As String = Mid(Data, 11, 4) 'Strike No.1 Time
                    Dim Data5 As String = Mid(Data, 15, 4) 'Strike No.2 Time

                    FunctCmd = FunctDAC200.SetTimer(Data1, Data2, Data3, Data4, Data5)

                Case "TTN" 'Set Timer Day
                    ' The 18-character layout is a 2-character timezone number plus a 16-character
                    ' day field.
                    Dim Data1 As String = Mid(Data, 1, 2)  'Timezone No
                    Dim Data2 As String = Mid(Data, 3, 16)  'Timer Day
                    FunctCmd = FunctDAC200.SetNewTimezone(Data1, Data2)

                Case "CCT"  'get current card count of Card total for door
                    FunctCmd = FunctDAC200.GetCardCount()

                Case "CFT" 'Set Reader format-ich command
                    ' The 8-character layout is four 2-character fields, in the order the library
                    ' call takes them.
                    Dim Data1 As String = Mid(Data, 1, 2) 'Reader No.
                    Dim Data2 As String = Mid(Data, 3, 2) 'Reader Type
                    Dim Data3 As String = Mid(Data, 5, 2) 'Card Type
                    Dim Data4 As String = Mid(Data, 7, 2) 'Card Format
                    FunctCmd = FunctDAC200.SetCardFormat(Data1, Data2, Data3, Data4)

                Case "CAG" 'Group  APB update command
                    ' The 12-character layout is 4 + 6 + 2. Unlike CAE, the APB mode is passed as
                    ' raw text with no enum mapping.
                    Dim Data1 As String = Mid(Data, 1, 4) 'Group No.
                    Dim Data2 As String = Mid(Data, 5, 6) 'Door Mask
                    Dim Data4 As String = Mid(Data, 11, 2) 'APB Mode
                    FunctCmd = FunctDAC200.GroupAPBUpdate(Data1, Data2, Data4)

                Case "PET" 'edit pushbutton control
                    Dim Data1 As String = Data
                    FunctCmd = FunctDAC200.EnablePushButtonTZ(Data1)

                Case "PTZ" 'Set edit pushbutton time
                    Dim Data1 As String = Mid(Data, 1, 2) 'Timezone No
                    Dim Data2 As String = Mid(Data, 3, 4) 'Strike Time
                    Dim Data4 As String = Mid(Data, 7, 4) 'Strike NTime
                    FunctCmd = FunctDAC200.SetPushButtonTZ(Data1, Data2, Data4)

                Case Else
                    FunctCmd = ""
            End Select

        Catch ex As Exception
            MLog.WriteLog(LogTypeData.ErrorLog, "<MProcesses: GetDAC200Command> Error : " & ex.Message)
        End Try

        Return FunctCmd
    End Function

    ''' <summary>
    ''' Get the specific CPA-300 Door Module DLL commands 
    ''' </summary>
    Private Function GetCPA300Command(ByVal Command As String, ByVal Data As String, _
                                       ByVal WhichBus As Integer, ByVal WhichUnit As Integer) As String
        Dim FunctCmd As String = ""
        ' A new library instance is created for each call, as in GetDAC200Command.
        Dim DoorCmd As New CPA300Lib
        Try

            ' DAC-200-only commands (TTZ, THO, PIN, pushbutton and timer settings) are missing
            ' here and fall to Case Else. CP2 and CIA exist only for this door type.
            Select Case Command

                Case "SCS"
                    FunctCmd = DoorCmd.ColdStart()

                Case "TDT"
                    Dim Date1 As String = ""
                    Dim Time1 As String = ""
                    Date1 = Mid(Data, 1, 7)
                    Time1 = Mid(Data, 8, 6)
                    FunctCmd = DoorCmd.SetDateTime(Date1, Time1)

                Case "CCA"  'card Add 
                    ' For this library the 12 characters split as 6 + 6. The DAC-200 splits the
                    ' same length as 6 + 4 + 2.
                    Dim Data1 As String = Mid(Data, 1, 6)
                    Dim Data2 As String = Mid(Data, 7, 6)
                    FunctCmd = DoorCmd.AddCard(Data1, Data2)

                Case "CCD"  'card Delete
                    Dim Data1 As String = Data
                    FunctCmd = DoorCmd.DeleteCard(Data1)

                Case "CCR"  'card Read
                    Dim Data1 As String = Data
                    FunctCmd = DoorCmd.DownloadAllCard(Data1)

                Case "CCC"  'card Clear
                    FunctCmd = DoorCmd.ClearCardDatabase()

                Case PollTransactCmd    'card Poll
                    FunctCmd = DoorCmd.PollTransaction()
                Case MovePointerCmd     'move pointer
                    FunctCmd = DoorCmd.MovePointer()
                Case "APD"  'download pointer
                    FunctCmd = DoorCmd.DownloadPointer()
                Case "APE"  'edit pointer 
                    ' The first four characters are the first argument, as for the DAC-200 call.
                    Dim Data2 As String = Mid(Data, 1, 4)
                    Dim Data1 As String = Mid(Data, 5, 4)
                    FunctCmd = DoorCmd.EditPointer(Data2, Data1)
                Case "ATA"  'download all transaction
                    FunctCmd = DoorCmd.DownloadAllTransaction()
                Case "ATX"  'clear all transaction
                    FunctCmd = DoorCmd.ClearAllTransaction()
                Case "CPR"  'Manual Lock Release on door1 
                    FunctCmd = DoorCmd.PulseLockRelease()
                    SendCmdUser = Data
                Case "TLT"  'Edit Lock Release Time
                    Dim Data1 As String = Data
                    FunctCmd = DoorCmd.EditLockReleaseTime(Data1)
                Case "CAU"  'Enable APB on Door 
                    Dim Data1 As String = Data
                    FunctCmd = DoorCmd.EnableAPB(Data1)
                Case "SDI"  'get device information
                    FunctCmd = DoorCmd.GetDeviceInformation()
                Case "CAE"  'Card APB update
                    Dim Data1 As String = Mid(Data, 1, 6)
                    Dim Data2 As String = Mid(Data, 7, 2)
                    Dim APBUpdateMode As CPA300.CPA300Lib.APBUpdateType = Nothing
                    Select Case Data2
                        Case "00"
                            APBUpdateMode = CPA300Lib.APBUpdateType.SINGLE_DOOR
                        Case "01"
                            APBUpdateMode = CPA300Lib.APBUpdateType.ALLOTHER_DOOR
                        Case "02"
                            APBUpdateMode = CPA300Lib.APBUpdateType.ALL_DOORS_HAS_APB
                        Case "03"
                            APBUpdateMode = CPA300Lib.APBUpdateType.ALL_DOOR
                    End Select
                    FunctCmd = DoorCmd.CardAPBUpdate(Data1, APBUpdateMode)
                    SendCmdUser = Mid(Data, 9)
                    CmdData = Data2
                    If SendCmdUser = "" Then
                        SendCmdUser = SystemUser
                    End If
                Case "CAP"  'Card APB Reset
                    FunctCmd = DoorCmd.ResetAllCardAPB()
                Case "SSE", "SSF"   'Set Strike Enable / Set Strike Follow 
                    'Old Command --> Cannot Find
                Case "CCX"  'card database in use with None / 1 Byte / 2 Byte
                    Dim Data1 As String = Mid(Data, 1, 2)
                    FunctCmd = DoorCmd.CardDatabaseUse(Data1)
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)
                Case "SCC" 'Set Customer Code'
                    ' Argument positions match the DAC-200 call: 2 characters first, then 3,
                    ' despite the swapped variable names.
                    Dim Data2 As String = Mid(Data, 1, 2)
                    Dim Data1 As String = Mid(Data, 3, 3)
                    FunctCmd = DoorCmd.SetCustomerCode(Data2, Data1)
                Case "SSC" 'set Security Command
                    Dim Data1 As String = Mid(Data, 1, 2) 'Security Type
                    FunctCmd = DoorCmd.SecurityEnable(Data1)
                    CmdData = Mid(Data, 1, 2)
                    SendCmdUser = Mid(Data, 3)
                ' This command exists only for the CPA-300, which has a second door. For it, the
                ' whole of Data is the user name.
                Case "CP2"  'Manual Lock Release on door2 
                    FunctCmd = DoorCmd.PulseLockRelease2()
                    SendCmdUser = Data
                Case "CIA"
                    Dim Data1 As String = Data
                    FunctCmd = DoorCmd.EnableIOBRelay(Data)
                Case "CCT"  'get current card count of Card total for door
                    FunctCmd = DoorCmd.GetCardCount()
                Case "CFT" 'Set Reader format-ich command
                    Dim Data1 As String = Mid(Data, 1, 2) 'Reader No.
                    Dim Data2 As String = Mid(Data, 3, 2) 'Reader Type
                    Dim Data4 As String = Mid(Data, 5, 2) 'Card Type
                    Dim Data5 As String = Mid(Data, 7, 2) 'Card Format
                    FunctCmd = DoorCmd.SetCardFormat(Data1, Data2, Data4, Data5)
                Case "CAG" 'Group  APB update command
                    Dim Data1 As String = Mid(Data, 1, 4) 'Group No.
                    Dim Data2 As String = Mid(Data, 5, 6) 'Door Mask
                    Dim Data4 As String = Mid(Data, 11, 2) 'APB Mode
                    FunctCmd = DoorCmd.GroupAPBUpdate(Data1, Data2, Data4)
                Case Else
                    FunctCmd = ""
            End Select

        Catch ex As Exception
            MLog.WriteLog(LogTypeData.ErrorLog, "<MProcesses: GetCPA300Command> Error : " & ex.Message)
        End Try

        Return FunctCmd
    End Function

#End Region

End Module
