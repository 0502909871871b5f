''' <summary>
''' Declares the same set of RC500USB_ functions as modLibFuncs, bound here to RCUSB.dll, together
''' with an identical ErrorVal that turns their Byte status results into messages. Since both
''' modules are Friend and share every member name, an unqualified call is ambiguous, and code must
''' write modLibFuncs_RCUSB.RC500USB_init and so on to reach this DLL. Each call returns a status
''' byte that is meant to be passed to this module's ErrorVal.
''' </summary>
Friend Module modLibFuncs_RCUSB

    ''' <summary>
    ''' RCUSB.dll is not loaded until the first call through one of these declarations. If it cannot
    ''' be found, that call raises an exception rather than returning a status.
    ''' </summary>
    Public Declare Function RC500USB_init Lib "RCUSB.dll" () As Byte
    Public Declare Function RC500USB_exit Lib "RCUSB.dll" () As Byte
    Public Declare Function RC500USB_request Lib "RCUSB.dll" (ByVal mode As Byte, ByRef tagtype As Byte) As Byte
    ''' <summary>
    ''' Long is 64-bit in VB.NET, so the DLL receives the address of an 8-byte variable. Passing the
    ''' result on to RC500USB_select, whose snr is a 32-bit Integer, throws an overflow if the value
    ''' exceeds Integer's range.
    ''' </summary>
    Public Declare Function RC500USB_anticoll Lib "RCUSB.dll" (ByVal bcnt As Byte, ByRef snr As Long) As Byte
    Public Declare Function RC500USB_anticoll2 Lib "RCUSB.dll" (ByVal encoll As Byte, ByVal bcnt As Byte, ByRef snr As Long) As Byte
    Public Declare Function RC500USB_select Lib "RCUSB.dll" (ByVal snr As Integer, ByRef size As Byte) As Byte
    Public Declare Function RC500USB_authentication Lib "RCUSB.dll" (ByVal mode As Byte, ByVal secnr As Byte) As Byte

    Public Declare Function RC500USB_authentication2 Lib "RCUSB.dll" (ByVal mode As Byte, ByVal secnr As Byte, ByVal keynr As Byte) As Byte

    Public Declare Function RC500USB_authkey Lib "RCUSB.dll" (ByVal mode As Byte, ByRef key As Byte, ByVal secnr As Byte) As Byte


    Public Declare Function RC500USB_halt Lib "RCUSB.dll" () As Byte

    ''' <summary>
    ''' As a ByRef Byte, data passes a single byte's address. For multi-byte data, pass the first
    ''' element of a Byte array sized for everything the DLL reads from or writes to it.
    ''' </summary>
    Public Declare Function RC500USB_read Lib "RCUSB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte

    Public Declare Function RC500USB_write Lib "RCUSB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte

    ''' <summary>
    ''' The value goes in as a 32-bit Integer here but comes back from readval as a 64-bit Long.
    ''' </summary>
    Public Declare Function RC500USB_writeval Lib "RCUSB.dll" (ByVal addr As Byte, ByVal value As Integer) As Byte
    Public Declare Function RC500USB_readval Lib "RCUSB.dll" (ByVal addr As Byte, ByRef value As Long) As Byte


    ''' <summary>
    ''' This is the one value call that passes value by reference as a Long. writeval and ValueDebit
    ''' pass theirs ByVal as Integer.
    ''' </summary>
    Public Declare Function RC500USB_value Lib "RCUSB.dll" (ByVal mode As Byte, ByVal addr As Byte, ByRef value As Long, ByVal trans_addr As Byte) As Byte

    Public Declare Function RC500USB_load_key Lib "RCUSB.dll" (ByVal mode As Byte, ByVal secnr As Byte, ByRef key As Byte) As Byte


    Public Declare Function RC500USB_reset Lib "RCUSB.dll" (ByVal msec As Byte) As Byte
    Public Declare Function RC500USB_close Lib "RCUSB.dll" () As Byte
    Public Declare Function RC500USB_config Lib "RCUSB.dll" () As Byte
    Public Declare Function RC500USB_get_info Lib "RCUSB.dll" (ByRef info As Byte) As Byte

    Public Declare Function RC500USB_set_control_bit Lib "RCUSB.dll" () As Byte
    Public Declare Function RC500USB_clr_control_bit Lib "RCUSB.dll" () As Byte

    Public Declare Function RC500USB_buzzer Lib "RCUSB.dll" (ByVal contrl As Byte, ByVal opentm As Byte, ByVal closetm As Byte, ByVal repcnt As Byte) As Byte

    ''' <summary>
    ''' length sets how many bytes the call reads or writes, so the data buffer must hold at least
    ''' that many.
    ''' </summary>
    Public Declare Function RC500USB_read_E2 Lib "RCUSB.dll" (ByVal addr As Byte, ByVal length As Byte, ByRef data As Byte) As Byte

    Public Declare Function RC500USB_write_E2 Lib "RCUSB.dll" (ByVal addr As Byte, ByVal length As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_authshc1102 Lib "RCUSB.dll" (ByVal keyblock As Byte, ByRef key As Byte) As Byte
    Public Declare Function RC500USB_readshc1102 Lib "RCUSB.dll" (ByVal block As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_writeshc1102 Lib "RCUSB.dll" (ByVal block As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_GetDllVer Lib "RCUSB.dll" (ByRef ver As Byte) As Byte

    Public Declare Function RC500USB_CaseAnticoll Lib "RCUSB.dll" (ByVal bcnt As Byte, ByVal code As Byte, ByRef snr As Long) As Byte
    Public Declare Function RC500USB_CaseSelect Lib "RCUSB.dll" (ByVal code As Byte, ByVal snr As Integer, ByRef sak As Byte) As Byte

    Public Declare Function RC500USB_ULwrite Lib "RCUSB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_ValueDebit Lib "RCUSB.dll" (ByVal mode As Byte, ByVal addr As Byte, ByVal val As Integer) As Byte

    Public Declare Function RC500USB_Lread Lib "RCUSB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_Lwrite Lib "RCUSB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte


    ''' <summary>
    ''' A Byte status widens to the Integer parameter automatically. For example, a status of 1
    ''' returns "Error: Card not found".
    ''' </summary>
    Function ErrorVal(ByVal ErrVal As Integer) As String
        ' This stays the result when the status matches no Case, for instance 6, 9, 13 or any
        ' value from 22 to 29.
        ErrorVal = ""
        Select Case ErrVal
            Case 0
                ErrorVal = "Successful"

            Case 1
                ErrorVal = "Error: Card not found"

            Case 2
                ErrorVal = "Error: Checksum"
            Case 3
                ErrorVal = "Error: Value overflow"
            Case 4
                ErrorVal = "Error: Authentication"
            Case 5
                ErrorVal = "Error: Wrong Parity"
            Case 8
                ErrorVal = "Error: Wrong Serial Code"
            Case 10
                ErrorVal = "Error: Card Not Authenticated"
            Case 11
                ErrorVal = "Error: Receive Bit Error"
            Case 12
                ErrorVal = "Error: Receive Byte Error"
            Case 14
                ErrorVal = "Error: Transfer"
            Case 15
                ErrorVal = "Error: Write"
            Case 16
                ErrorVal = "Error: Increment"
            Case 17
                ErrorVal = "Error: Decrement"
            Case 18
                ErrorVal = "Error: Read"
            Case 19
                ErrorVal = "Error: Unknown"
            Case 20
                ErrorVal = "Invalid Card Type"
            Case 21
                ErrorVal = "Invalid Value"
            Case 30
                ErrorVal = "Error: Read Data"
            Case 50
                ErrorVal = "Invalid Encoder Type"
            ' A status byte cannot exceed 255, so this is the top of its range.
            Case 255
                ErrorVal = "Communication Error"
        End Select
    End Function

End Module
