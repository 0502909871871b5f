' Turns two-letter command groups into three-letter device codes with a hex global unit prefix,
' converts card and unit numbers between decimal and hexadecimal text, reports whether a pending
' transaction file has content, and queues version requests to lift devices that are still marked
' "SDI". The structures hold bus timing, car park bay counts, card format constants, door, fire
' evacuation, anti-passback and terminal server records. The two conversions that build global
' unit prefixes share one rule: bus n, unit u becomes (n - 1) * 16 + u, written as uppercase hex
' padded to two digits. The My namespace modules below create a ResourceManager on first use and
' hand out one shared settings instance.
Imports System.IO
Imports System.Text
Imports MSSQLLib.MSSQL

Partial Module MSvr2

#Region "Public Declarations"

    Public Delegate Sub DelegateSetSystemDevicesFlag(ByVal DeviceExists As Boolean, ByVal DevicesEnable As Boolean)

    Public Structure BusPortSettings
        Public PollTimeOut As Integer
        Public SendWaitTime As Integer
    End Structure

    Private Structure CPBayDevice
        Public GrpTag As String
        Public UnitNo As ArrayList
    End Structure

    Public Structure CPBayInfo
        Public DevGrpTag As String
        Public TotalCP As Integer
        Public Reserved As Integer
        Public CurrentIn As Integer
        Public Exceeded As Integer
        Public Available As Integer
    End Structure

    ''' <summary>
    ''' Values are kept as two-digit text, not numbers. All three card formats share MaxBit and
    ''' FCustCode and differ only in OffSet and Length.
    ''' </summary>
    Public Structure CardFormat20Bit10Digit
        Public Const MaxBit As String = "26"
        Public Const OffSet As String = "05"
        Public Const Length As String = "20"
        Public Const FCustCode As String = "01"
    End Structure

    Public Structure CardFormat26Bit10Digit
        Public Const MaxBit As String = "26"
        Public Const OffSet As String = "01"
        Public Const Length As String = "24"
        Public Const FCustCode As String = "01"
    End Structure

    Public Structure CardFormat26Bit6Digit
        Public Const MaxBit As String = "26"
        Public Const OffSet As String = "09"
        Public Const Length As String = "16"
        Public Const FCustCode As String = "01"
    End Structure

    Public Structure Cards
        Public CardNo As String
        Public StaffNo As String
        Public StaffName As String
    End Structure

    Public Structure Door
        Public DoorUnitNo As Integer
        Public DoorTag As String
        Public DoorModel As String
        Public DoorCommType As Integer
        Public TermSvrTag As String
        Public DoorActive As Boolean
        Public DoorTransIdx As String
        Public PrevDoorStatus As String
    End Structure

    Public Structure FireEvacDevice
        Public FireEvacGroup As String
        Public TriggerDev() As String
        Public OutputDev() As String
    End Structure

    Public Structure GlobalAPBInfo
        Public Door As String
        Public InType As String
        Public OutType As String
        Public ExcludeCardList As ArrayList
    End Structure

    Public Structure TerminalServer
        Public TermSvrTag As String
        Public IP As String
        Public UnitNo As String
    End Structure

#Region "Public Variables"

    ' MLog, DeviceController, BusActivated, LACDeviceVersion and LACDevCheckCounter are declared
    ' (sized) in MSvr2.vb. Notes on them:
    ' DeviceController is indexed by the global unit number, (bus - 1) * 16 + unit on bus, as
    ' ConvertToSoftProtocal uses it for "RT" commands.
    ' BusActivated is read at indexes 1 to 8 by GetLiftDeviceVersion.
    ' LACDeviceVersion is indexed (bus 1-8, unit 1-16). A value of "SDI" marks a unit whose
    ' version request has not yet been queued.
    ' LACDevCheckCounter goes up by one for each version request queued. Nothing here resets it.

#End Region

#End Region

    Public Function ConvertToSoftProtocal(ByVal Command As String, ByVal Bus As Integer) As String
        Dim ConvDevUnitNo As String
        Dim ConvDevGroup As String
        Dim DeviceModel As String
        ConvertToSoftProtocal = ""
        ' Command is read by position: characters 2-3 are the decimal unit number on its bus, 5-6
        ' the command group, 7 onward the payload. Characters 1 and 4 are ignored. The next step
        ' adds (Bus - 1) * 16 to the text, so VB converts it to a number; for example unit "05" on
        ' bus 2 becomes 21.
        ConvDevGroup = Mid(Command, 5, 2)
        Dim ConvCode As String = ""
        'utk controller utk ubah 2 digit unit no dgn desimal sbb it. 
        ConvDevUnitNo = Mid(Command, 2, 2) + ((Bus - 1) * 16)


        Try

            ' A group not listed leaves ConvCode empty, so the result is just the hex unit plus
            ' the payload, with no code between them.
            Select Case ConvDevGroup
                Case "XS"
                    ConvCode = "SCS"
                Case "DT"
                    ConvCode = "TDT"
                Case "TZ"
                    ConvCode = "TTZ"
                Case "AC", "AE", "AF"
                    ConvCode = "CCA"
                Case "DC"
                    ConvCode = "CCD"
                Case "OC"
                    ConvCode = "CCR"
                Case "XC"
                    ConvCode = "CCC"
                Case "PT"
                    ConvCode = "ATP"
                Case "MP"
                    ConvCode = "APM"
                Case "DP"
                    ConvCode = "APD"
                Case "EP"
                    ConvCode = "APE"

                Case "PA"
                    ConvCode = "ATA"
                Case "XT"
                    ConvCode = "ATX"
                Case "LR"
                    ConvCode = "CPR"
                Case "RT"

                    ' ConvDevUnitNo holds the global unit number as text and is converted to an
                    ' integer for the index. Models "04", "07" and "0A" get LRT and every other
                    ' model gets TLT.
                    DeviceModel = MSvr2.DeviceController(ConvDevUnitNo).DoorModel
                    Select Case DeviceModel
                        Case "04", "07", "0A"
                            ConvCode = "LRT"
                        Case Else
                            ConvCode = "TLT"
                    End Select

                Case "OT"
                    ConvCode = "TDL"
                Case "AP"
                    ConvCode = "CAU"
                Case "IF"
                    ConvCode = "SDI"
                Case "AU"
                    ConvCode = "CAE"
                Case "HO"
                    ConvCode = "THO"
                Case "DS"
                    ConvCode = "CDX"
                Case "XZ"
                    ConvCode = "TTX"
                Case "XH"
                    ConvCode = "THX"
                Case "CD"
                    ConvCode = "CCX"
                Case "PN"
                    ConvCode = "CPE"
                Case "PZ"
                    ConvCode = "TPZ"
                Case "FC"
                    ConvCode = "SCC"
                Case "PO"
                    ConvCode = "CPA"
                Case "XP"
                    ConvCode = "CPX"
                Case "UZ"
                    ConvCode = "TUZ"
                Case "UN"
                    ConvCode = "CUE"
                Case "EV"
                    ConvCode = "CEO"
                Case "SC"
                    ConvCode = "SSC"
                Case "RD"
                    ConvCode = "SKP"
                Case "TM"
                    ConvCode = "TTM"
                Case "ZT"
                    ConvCode = "TTN"
                Case "L2"
                    ConvCode = "CP2"
                Case "FZ"
                    ConvCode = "LFZ"
                Case "FS"
                    ConvCode = "LFS"
                Case "AR"
                    ConvCode = "CAP"
                Case "OP"
                    ConvCode = "CIA"
                Case "TC"
                    ConvCode = "CCT"
                Case "AX"
                    ConvCode = "CAX"
                Case "UI"
                    ConvCode = "SUI"
            End Select

            ' The payload runs from character 7 up to, but not including, the last three
            ' characters. For example "@05?XSAB12ZZ" has length 12, so k = 3 and the payload is
            ' "AB1". Commands of 9 characters or fewer give k = 0 and an empty payload.
            Dim k As Integer = Command.Length - 7 - 2

            If k < 0 Then
                k = 0
            End If

            ' PadLeft keeps units 1-15 at two digits, so global unit 5 gives "05". Continuing the
            ' example, unit 21 on bus 2 becomes "15", giving "15SCSAB1". Any exception raised
            ' inside the Try is logged and the function returns "".
            ConvertToSoftProtocal = ConvertUnitNoDecToHex(ConvDevUnitNo).PadLeft(2, "0") & ConvCode & Mid(Command, 7, k)

        Catch ex As Exception
            MLog.WriteLog(LogType.Network_Transmit, "<MSvr2 : ConvertToSoftProtocal> Error : " + ex.Message + " Command : " + Command)
        End Try


    End Function

    ''' <summary>
    ''' Returns True only when Data\data.csv under the startup folder exists and its first line is
    ''' non-empty. A missing file, an empty first line or any read error gives False; a read error
    ''' is also logged.
    ''' </summary>
    Public Function IsFileTransactionDataExist() As Boolean
        Dim FS As FileStream
        Dim SR As StreamReader
        Dim Temp As String
        IsFileTransactionDataExist = False

        Try
            If My.Computer.FileSystem.FileExists(Application.StartupPath + "\Data\data.csv") Then

                FS = New FileStream(Application.StartupPath + "\Data\data.csv", FileMode.Open, FileAccess.Read)
                SR = New StreamReader(FS)
                Temp = SR.ReadLine

                If Temp IsNot Nothing AndAlso Temp.Length > 0 Then
                    IsFileTransactionDataExist = True
                End If

                FS.Close()
                SR.Close()
                FS.Dispose()
                SR.Dispose()

            End If

        Catch ex As Exception
            MLog.WriteLog(LogType.Network_Transmit, "<MSvr2 : IsFileTransactionDataExist> Error : " + ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Parses hexadecimal text as a 64-bit value and writes it in decimal, zero-padded to at least
    ''' 10 digits. For example "1E240" gives "0000123456". Empty or non-hex input is logged and
    ''' returns "".
    ''' </summary>
    Public Function ConvertCardNoHexToDec(ByVal CardNo As String) As String
        ConvertCardNoHexToDec = ""

        Try
            ConvertCardNoHexToDec = String.Format("{0:0000000000}", System.Convert.ToInt64(CardNo, 16))
        Catch ex As Exception
            MLog.WriteLog(LogType.Network_Transmit, "<MSvr2 : ConvertCardNoHexToDec> Error : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Goes through CInt, so only values in the Int32 range convert; for example "123456" gives
    ''' "1E240". The result is uppercase with no padding, unlike the 10-digit output of
    ''' ConvertCardNoHexToDec.
    ''' </summary>
    Public Function ConvertCardNoDecToHex(ByVal CardNo As String) As String
        ConvertCardNoDecToHex = ""

        Try
            ConvertCardNoDecToHex = Convert.ToString(CInt(CardNo), 16).ToUpper
        Catch ex As Exception
            MLog.WriteLog(LogType.Network_Transmit, "<MSvr2 : ConvertCardNoDecToHex> Error : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' The Long result is converted to String with no padding, so "1A" gives "26". Invalid input is
    ''' logged and returns "".
    ''' </summary>
    Public Function ConvertUnitNoHexToDec(ByVal UnitNo As String) As String
        ConvertUnitNoHexToDec = ""

        Try
            ConvertUnitNoHexToDec = Convert.ToInt64(UnitNo, 16)
        Catch ex As Exception
            MLog.WriteLog(LogType.Network_Transmit, "<MSvr2 : ConvertUnitNoHexToDec> Error : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' The result is unpadded uppercase hex, so 5 gives "5" and 21 gives "15". That is why both
    ''' callers here pad the result to two digits.
    ''' </summary>
    Public Function ConvertUnitNoDecToHex(ByVal UnitNo As String) As String
        ConvertUnitNoDecToHex = ""

        Try
            ConvertUnitNoDecToHex = Convert.ToString(CInt(UnitNo), 16).ToUpper
        Catch ex As Exception
            MLog.WriteLog(LogType.Network_Transmit, "<MSvr2 : ConvertUnitNoDecToHex> Error : " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' For every active bus and each of its 16 units still marked "SDI", sends an SDI request
    ''' addressed by global unit number. It then clears the mark so the next call skips that unit,
    ''' and adds one to LACDevCheckCounter. For example bus 3, unit 5 gives 5 + 32 = 37, hex "25",
    ''' so "25SDI" is queued.
    ''' </summary>
    Public Sub GetLiftDeviceVersion()

        Dim x As Integer
        Dim j As Integer
        Dim LACNo As String

        For x = 1 To MMaxBus
            If BusActivated(x) Then
                For j = 1 To 16
                    If LACDeviceVersion(x, j) = "SDI" Then
                        LACNo = ""
                        Select Case x
                            Case 1
                                ' Only bus 1 formats the unit as two-digit text. The other buses
                                ' assign an integer offset, and both forms parse the same in
                                ' ConvertUnitNoDecToHex.
                                LACNo = String.Format("{0:00}", j)
                            Case 2
                                LACNo = j + 16
                            Case 3
                                LACNo = j + 32
                            Case 4
                                LACNo = j + 48
                            Case 5
                                LACNo = j + 64
                            Case 6
                                LACNo = j + 80
                            Case 7
                                LACNo = j + 96
                            Case 8
                                LACNo = j + 112
                        End Select
                        QueueToBusBufferPriority(x, QueueType.Normal, ConvertUnitNoDecToHex(LACNo).PadLeft(2, "0") + "SDI")
                        LACDeviceVersion(x, j) = ""
                        LACDevCheckCounter += 1
                    End If
                Next
            End If
        Next


    End Sub

    ''' <summary>
    ''' For example "1010" gives "a". Unlike the converters above, the result is lowercase and there
    ''' is no Try, so input that is not binary or does not fit in Int32 throws to the caller.
    ''' </summary>
    Public Function ConvertBinaryToHex(ByVal Value As String) As String
        Dim intVal As Integer
        'convert binary string to int
        intVal = Convert.ToInt32(Value, 2)

        'convert int to hex. string
        Return System.Convert.ToString(intVal, 16)
    End Function

End Module

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the "LorviLia.Resources" resources embedded in this assembly.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Left as Nothing until Culture is set. While it is Nothing, ResourceManager lookups use
        ''' the current thread's UI culture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is built on the first read and the same instance is returned after
                ' that.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("LorviLia.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace

Namespace My
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' One shared settings object, wrapped by ApplicationSettingsBase.Synchronized so that its
        ''' property access is synchronized.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Settings are written on shutdown only when the application's SaveMySettingsOnExit
            ' option is on.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                ' Double-checked test around the lock: the Shutdown handler is attached at most
                ' once, however many threads read Default, and later reads skip the lock.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        ''' <summary>
        ''' My.Settings always returns the shared Default instance, so reading it also attaches the
        ''' auto-save handler in a WindowsForms build.
        ''' </summary>
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.LorviLia.My.MySettings
            Get
                Return Global.LorviLia.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
