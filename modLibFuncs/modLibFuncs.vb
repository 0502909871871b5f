''' <summary>
''' Binds the exported functions of RC500USB.dll through Declare statements and turns their numeric
''' status codes into readable text. Every binding returns a Byte status, and ErrorVal maps that
''' status to a message, so a caller checks a result by passing it straight to ErrorVal. The same
''' names are also declared in modLibFuncs_RCUSB against RCUSB.dll. Because of that, an unqualified
''' call to any of them is ambiguous, and callers must prefix the module name to choose which DLL
''' the call reaches.
''' </summary>
Friend Module modLibFuncs
    ''' <summary>
    ''' With Declare, the DLL is located and loaded on the first call made through one of these
    ''' functions. A missing DLL therefore shows up as an exception at that call, not as a status
    ''' code.
    ''' </summary>
    Public Declare Function RC500USB_init Lib "RC500USB.dll" () As Byte
    Public Declare Function RC500USB_exit Lib "RC500USB.dll" () As Byte
    Public Declare Function RC500USB_request Lib "RC500USB.dll" (ByVal mode As Byte, ByRef tagtype As Byte) As Byte
    ''' <summary>
    ''' snr is a VB.NET Long, a 64-bit integer, so the DLL writes through the address of an 8-byte
    ''' variable. RC500USB_select below takes snr ByVal As Integer (32 bits), so a value handed on
    ''' from here must fit in Integer, or the narrowing conversion throws an overflow.
    ''' </summary>
    Public Declare Function RC500USB_anticoll Lib "RC500USB.dll" (ByVal bcnt As Byte, ByRef snr As Long) As Byte
    Public Declare Function RC500USB_anticoll2 Lib "RC500USB.dll" (ByVal encoll As Byte, ByVal bcnt As Byte, ByRef snr As Long) As Byte
    Public Declare Function RC500USB_select Lib "RC500USB.dll" (ByVal snr As Integer, ByRef size As Byte) As Byte
    Public Declare Function RC500USB_authentication Lib "RC500USB.dll" (ByVal mode As Byte, ByVal secnr As Byte) As Byte

    Public Declare Function RC500USB_authentication2 Lib "RC500USB.dll" (ByVal mode As Byte, ByVal secnr As Byte, ByVal keynr As Byte) As Byte

    Public Declare Function RC500USB_authkey Lib "RC500USB.dll" (ByVal mode As Byte, ByRef key As Byte, ByVal secnr As Byte) As Byte


    Public Declare Function RC500USB_halt Lib "RC500USB.dll" () As Byte

    ''' <summary>
    ''' data is ByRef As Byte, so the DLL receives the address of that one byte. To give it more
    ''' than one byte, the caller passes the first element of a Byte array, and that array must be
    ''' long enough for whatever the DLL reads or writes there.
    ''' </summary>
    Public Declare Function RC500USB_read Lib "RC500USB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte

    Public Declare Function RC500USB_write Lib "RC500USB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte

    ''' <summary>
    ''' writeval takes the value ByVal as a 32-bit Integer, while readval returns it through a
    ''' 64-bit Long, so a value read and written back passes through two widths.
    ''' </summary>
    Public Declare Function RC500USB_writeval Lib "RC500USB.dll" (ByVal addr As Byte, ByVal value As Integer) As Byte
    Public Declare Function RC500USB_readval Lib "RC500USB.dll" (ByVal addr As Byte, ByRef value As Long) As Byte


    ''' <summary>
    ''' Unlike writeval and ValueDebit, which pass the amount ByVal As Integer, this call passes
    ''' value by reference as a Long.
    ''' </summary>
    Public Declare Function RC500USB_value Lib "RC500USB.dll" (ByVal mode As Byte, ByVal addr As Byte, ByRef value As Long, ByVal trans_addr As Byte) As Byte

    Public Declare Function RC500USB_load_key Lib "RC500USB.dll" (ByVal mode As Byte, ByVal secnr As Byte, ByRef key As Byte) As Byte


    Public Declare Function RC500USB_reset Lib "RC500USB.dll" (ByVal msec As Byte) As Byte
    Public Declare Function RC500USB_close Lib "RC500USB.dll" () As Byte
    Public Declare Function RC500USB_config Lib "RC500USB.dll" () As Byte
    Public Declare Function RC500USB_get_info Lib "RC500USB.dll" (ByRef info As Byte) As Byte

    Public Declare Function RC500USB_set_control_bit Lib "RC500USB.dll" () As Byte
    Public Declare Function RC500USB_clr_control_bit Lib "RC500USB.dll" () As Byte

    Public Declare Function RC500USB_buzzer Lib "RC500USB.dll" (ByVal contrl As Byte, ByVal opentm As Byte, ByVal closetm As Byte, ByVal repcnt As Byte) As Byte

    ''' <summary>
    ''' The E2 calls take an explicit length, and data must start a buffer of at least that many
    ''' bytes.
    ''' </summary>
    Public Declare Function RC500USB_read_E2 Lib "RC500USB.dll" (ByVal addr As Byte, ByVal length As Byte, ByRef data As Byte) As Byte

    Public Declare Function RC500USB_write_E2 Lib "RC500USB.dll" (ByVal addr As Byte, ByVal length As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_authshc1102 Lib "RC500USB.dll" (ByVal keyblock As Byte, ByRef key As Byte) As Byte
    Public Declare Function RC500USB_readshc1102 Lib "RC500USB.dll" (ByVal block As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_writeshc1102 Lib "RC500USB.dll" (ByVal block As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_GetDllVer Lib "RC500USB.dll" (ByRef ver As Byte) As Byte

    Public Declare Function RC500USB_CaseAnticoll Lib "RC500USB.dll" (ByVal bcnt As Byte, ByVal code As Byte, ByRef snr As Long) As Byte
    Public Declare Function RC500USB_CaseSelect Lib "RC500USB.dll" (ByVal code As Byte, ByVal snr As Integer, ByRef sak As Byte) As Byte

    Public Declare Function RC500USB_ULwrite Lib "RC500USB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_ValueDebit Lib "RC500USB.dll" (ByVal mode As Byte, ByVal addr As Byte, ByVal val As Integer) As Byte

    Public Declare Function RC500USB_Lread Lib "RC500USB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte
    Public Declare Function RC500USB_Lwrite Lib "RC500USB.dll" (ByVal addr As Byte, ByRef data As Byte) As Byte

     
    ''' <summary>
    ''' ErrVal is an Integer, so a Byte status from any binding widens into it without conversion.
    ''' Example: a status of 4 returns "Error: Authentication".
    ''' </summary>
    Function ErrorVal(ByVal ErrVal As Integer) As String
        ' This is the result for any code no Case lists, such as 6, 7, 9, 13 or 22 through 29. An
        ' empty return therefore marks an unmapped status.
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
            ' 255 is the largest value a Byte status can hold.
            Case 255
                ErrorVal = "Communication Error"
        End Select
    End Function

End Module
