' Stand-in for the SecureDongle licence-key driver calls (the vendor's 32-bit and 64-bit DLL
' entry points that 048 SDKeyLib declares as MSDKeyLib.SecureDongle and
' MSDKKeyLib_64.SecureDongle_64). No dongle can be attached here, so every call answers that no
' dongle was found, whatever the function code, arguments, setting or date: the suite runs in its
' own demo mode. Linked into 048 SDKeyLib as source; the arguments are left as they came in.

Friend Module MSDKeyLib

    ''' <summary>The answer to every call: no dongle present (as "find next" reports &amp;H11).</summary>
    Friend Const DongleNotFound As Short = &H11S

    Friend Function SecureDongle(ByVal [Function] As Short, ByRef Handle As Short, ByRef LP1 As Integer, ByRef LP2 As Integer, ByRef P1 As Short, ByRef P2 As Short, ByRef P3 As Short, ByRef P4 As Short, ByVal Buffer() As Byte) As Short
        Return DongleNotFound
    End Function

End Module

Friend Module MSDKKeyLib_64

    Friend Function SecureDongle_64(ByVal [Function] As Short, ByRef Handle As Short, ByRef LP1 As Integer, ByRef LP2 As Integer, ByRef P1 As Short, ByRef P2 As Short, ByRef P3 As Short, ByRef P4 As Short, ByVal Buffer() As Byte) As Short
        Return MSDKeyLib.DongleNotFound
    End Function

End Module
