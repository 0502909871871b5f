''' <summary>
''' Names the form shares between its parts (frmDeviceSettings.5.vb imports this module).
''' </summary>
Public Module CommonFunc

    ''' <summary>
    ''' Reader.ControllerType read as hexadecimal (GetControllerType): 01-0A are the models that
    ''' GetControllerTypeTag names, A1-A3 the PIN door, car-park and lift units (CheckReaderModule).
    ''' </summary>
    Public Enum ControllerType As Integer
        DAC100 = 1
        DAC200 = 2
        CPA300 = 3
        LAC500 = 4
        DAC270 = 5
        CPA370 = 6
        LAC570 = 7
        IPD_1200 = 8
        IPC_1300 = 9
        IPL_1500 = 10
        PINDAC = &HA1
        PINCP = &HA2
        PINLift = &HA3
    End Enum

    ''' <summary>The reader-information flags of RdrInfoChanged (indices 0 to 6).</summary>
    Public Enum ReaderInfoTabChange As Integer
        ReaderName = 0
        Status = 1
        DevConfig = 2
        Comment = 3
        ControllerType = 4
        DoorNo = 5
    End Enum

End Module
