' Wraps a hardware license key's native call interface to read and write a User ID, sixteen
' per-product module values, and a data area split into two halves at byte offset 500. Every
' dongle operation goes through MSDKeyLib.SecureDongle or MSDKKeyLib_64.SecureDongle_64 with a
' numeric command. Most methods follow the same order: command 1, command 3, the operation itself,
' then command 4, returning False as soon as a step gives a nonzero code. The calls share the
' fields Handle(0), LP1, LP2 and P1–P4 as in/out slots, so values one method leaves there carry
' into the next. Registration codes are MD5 digests of a product ID, the date and a random number,
' and RetrieveRegCode reads one back from the second data half.
Imports System.Text
Imports System.Management

Public Class SDKeyLib

    ''' <summary>
    ''' Product ID prefixes. Position i pairs with the name RetrieveSoftwareName(i) returns, and the
    ''' public ReadUserID compares a User ID without its last character against each entry.
    ''' </summary>
    Private SoftwareID() As Object = {"", "1CC7944", "1D3FA78", "1DB6B44", "2C94824", "1F6A728", "1FEE2C8", "40F8C09"}
    ''' <summary>
    ''' Only element 0 is passed to the dongle calls in this class.
    ''' </summary>
    Private Handle(15) As Short
    ''' <summary>
    ''' Shared in/out slots for the dongle calls. LP1 carries the User ID into command 9, is read
    ''' back as the User ID after command 10, and holds each key's identifier in ReadAllSDUserID, so
    ''' after any method it holds whatever the last call left.
    ''' </summary>
    Private LP1, LP2 As Integer
    ''' <summary>
    ''' Parameter slots for the module commands: P1 takes the module index and P2 the value, which
    ''' is read back after command 12. P3 is 0 from the Boolean WriteModule and 1 from the Integer
    ''' one.
    ''' </summary>
    Private P1, P2, P3, P4 As UShort
    ''' <summary>
    ''' Result of the last dongle call; 0 means success everywhere it is tested.
    ''' </summary>
    Private RsltCode As Short

    ''' <summary>
    ''' Set once by the constructor from Is32BitOS; only WriteSDUserID reads it, to pick between the
    ''' two native wrappers.
    ''' </summary>
    Private Is32Bit As Boolean = True

    ''' <summary>
    ''' One MD5 instance, reused by EncryptDongleData for every registration code.
    ''' </summary>
    Private EncryptMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider


    ''' <summary>
    ''' Passed in the four password slots of the dongle calls; the module and data commands put
    ''' indexes, values, offsets or lengths in some of these slots instead.
    ''' </summary>
    Private Const Pwd1 As Short = 32473
    Private Const Pwd2 As Short = -7696
    Private Const Pwd3 As Short = 1560
    Private Const Pwd4 As Short = 28171

#Region "Private Function"

    ''' <summary>
    ''' 取得軟體名稱
    ''' </summary>
    ''' <param name="SoftwareCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RetrieveSoftwareName(ByVal SoftwareCode As Integer) As String
        ' Maps a product code to its display name. Codes 1 to 7 have names; any other code,
        ' including 0, gives an empty string. Callers pass the matching position in SoftwareID.
        Dim strSoftwareName As String = ""

        Select Case SoftwareCode
            Case 1
                strSoftwareName = "MAIS Client-Server"

            Case 2
                strSoftwareName = "MAIS Single"

            Case 3
                strSoftwareName = "MAIS Client-Server MySQL"

            Case 4
                strSoftwareName = "Hotel Lock Interface"

            Case 5
                strSoftwareName = "IMXcess Office"

            Case 6
                strSoftwareName = "IMXcess Hotel"

            Case 7
                strSoftwareName = "mPointX Plus"


            Case Else
                strSoftwareName = ""
        End Select

        Return strSoftwareName

    End Function

    ''' <summary>
    ''' 寫入 UserID
    ''' </summary>
    ''' <param name="UserID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function WriteSDUserID(ByVal UserID As String) As Boolean
        ' Sets the key's User ID from a hex string: the text is parsed into LP1 and sent with
        ' command 9 between commands 1/3 and command 4. Convert.ToInt32 with base 16 takes up to
        ' eight hex digits, so "1A" becomes 26 and "FFFFFFFF" becomes -1. A non-hex or longer
        ' string throws, and the Catch leaves the function's default False.
        Dim Buf(1025) As Byte

        Try

            ' Both branches send the same command sequence; they differ only in which native
            ' wrapper is called.
            If Is32Bit Then
                '讀Sdirc的目前階段碼：先寫密碼0
                RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                ' A failed step returns before command 4 is sent.
                If Not RsltCode = 0 Then Return False

                '寫密碼1
                RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

                'UserID 
                LP1 = Convert.ToInt32(UserID, 16)

                RsltCode = MSDKeyLib.SecureDongle(9, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

                ' 階段碼
                RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

            Else

                RsltCode = MSDKKeyLib_64.SecureDongle_64(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

                RsltCode = MSDKKeyLib_64.SecureDongle_64(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

                LP1 = Convert.ToInt32(UserID, 16)

                RsltCode = MSDKKeyLib_64.SecureDongle_64(9, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

                RsltCode = MSDKKeyLib_64.SecureDongle_64(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                If Not RsltCode = 0 Then Return False

            End If


            Return True
        Catch ex As Exception
            ' The Catch has no Return, so the function yields its default value, False.
            Debug.Print("<WriteSDUserID>" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' 寫入Module
    ''' </summary>
    ''' <param name="WhichModule"></param>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function WriteModule(ByVal WhichModule As Integer, ByVal Value As Boolean) As Boolean
        ' Turns one module on or off. P1 takes the module index, P2 takes 1 or 0, P3 takes 0, and
        ' command 11 is sent between the usual opening steps and command 4.
        Dim Buf(1024) As Byte

        Try
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            ' Convert.ToInt16 throws for indexes beyond the Short range; the Catch then leaves the
            ' default False.
            P1 = Convert.ToInt16(WhichModule)
            If Value Then
                P2 = Convert.ToInt16(1)
            Else
                P2 = Convert.ToInt16(0)
            End If
            P3 = Convert.ToInt16(0)
            RsltCode = MSDKeyLib.SecureDongle(11, Handle(0), LP1, LP2, P1, P2, P3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            Return True
        Catch ex As Exception
            Debug.Print("<WriteModule>" & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' 寫入Module
    ''' </summary>
    ''' <param name="WhichModule"></param>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function WriteModule(ByVal WhichModule As Integer, ByVal Value As Integer) As Boolean
        ' Same sequence as the Boolean overload, but P2 carries the number itself and P3 is 1.
        ' Value must fit the Short range: for 40000, Convert.ToInt16 throws and the Catch leaves
        ' False.
        Dim Buf(1024) As Byte

        Try
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            P1 = Convert.ToInt16(WhichModule)
            P2 = Convert.ToInt16(Value)
            P3 = Convert.ToInt16(1)
            RsltCode = MSDKeyLib.SecureDongle(11, Handle(0), LP1, LP2, P1, P2, P3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
            If Not RsltCode = 0 Then Return False
            Return True
        Catch ex As Exception
            Debug.Print("<WriteModule>" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 讀取UserID
    ''' </summary>
    ''' <param name="UserID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadUserID(ByRef UserID As String) As Boolean　'read by userID
        ' Reads the User ID of the key found by command 1. After command 10, LP1 holds it, and Hex
        ' turns it into uppercase hex without leading zeros: 26 becomes "1A" and -1 becomes
        ' "FFFFFFFF". UserID is left unchanged when any step fails.
        Dim Buf(1024) As Byte

        Try

            '讀Sdirc的目前階段碼：先寫密碼0
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            'UserID 
            RsltCode = MSDKeyLib.SecureDongle(10, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            UserID = Hex(LP1)

            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False


            Return True
        Catch ex As Exception
            Debug.Print("<ReadUserID>" & ex.Message)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' 讀取UserID
    ''' </summary>
    ''' <param name="SoftwareID"></param>
    ''' <param name="SoftwareLicense"></param>
    ''' <param name="SoftwareModule"></param> 
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadUserID_With_SWID(ByVal SoftwareID As String, ByRef SoftwareLicense As Short, ByRef SoftwareModule() As Boolean) As Boolean
        ' Finds the key whose User ID, minus its last hex digit, equals SoftwareID, and reads its
        ' sixteen module values. The key from command 1 is tried first. Otherwise command 2 moves
        ' to the next key and command 10 reads its ID, until one matches or a call fails. With
        ' SoftwareID "1234567", a key whose ID is "12345673" matches. The caller's SoftwareLicense
        ' keeps its value.
        Dim Rtn_ErrCode As Short = 0
        Dim Buf(1024) As Byte
        Dim TmpStr As String = ""
        Dim TotalModule As Short = 0
        ' Upper bound 16 gives 17 entries; the loops fill indexes 0 to 15, and entry 16 stays
        ' False.
        Dim TmpSoftwareModule(16) As Boolean

        Try
            Rtn_ErrCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not Rtn_ErrCode = 0 Then Return False

            Rtn_ErrCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not Rtn_ErrCode = 0 Then Return False

            '讀SD key的階段碼
            Rtn_ErrCode = MSDKeyLib.SecureDongle(10, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not Rtn_ErrCode = 0 Then Return False
            TmpStr = Hex(LP1)
            ' Mid with length Length - 1 drops the last hex digit. Hex gives at least one
            ' character, so the length is never negative.
            If Mid(TmpStr, 1, TmpStr.Length - 1) = SoftwareID Then
                ' A module whose command 12 fails is recorded as False without ending the read;
                ' otherwise any nonzero P2 counts as on.
                For i As Integer = 0 To 15
                    P1 = Convert.ToInt16(i)
                    Rtn_ErrCode = MSDKeyLib.SecureDongle(12, Handle(0), LP1, LP2, P1, P2, P3, P4, Buf)

                    If Not Rtn_ErrCode = 0 Then
                        TmpSoftwareModule(i) = False
                    Else
                        If P2 = 0 Then
                            TmpSoftwareModule(i) = False
                        Else
                            TmpSoftwareModule(i) = True
                        End If
                    End If

                Next
            Else

                ' The loop continues only while Rtn_ErrCode is 0. A nonzero code from command 2 or
                ' 10 makes Continue Do re-test the condition and leave, so when no key matches,
                ' the method still returns True with every module False.
                Do While Rtn_ErrCode = 0
                    '讀Sdirc的目前階段碼：先寫密碼0
                    Rtn_ErrCode = MSDKeyLib.SecureDongle(2, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                    If Not Rtn_ErrCode = 0 Then Continue Do

                    '讀SD key的階段碼
                    Rtn_ErrCode = MSDKeyLib.SecureDongle(10, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                    If Not Rtn_ErrCode = 0 Then Continue Do

                    TmpStr = Hex(LP1)

                    If Mid(TmpStr, 1, TmpStr.Length - 1) = SoftwareID Then
                        For i As Integer = 0 To 15
                            P1 = Convert.ToInt16(i)
                            Rtn_ErrCode = MSDKeyLib.SecureDongle(12, Handle(0), LP1, LP2, P1, P2, P3, P4, Buf)

                            If Not Rtn_ErrCode = 0 Then
                                TmpSoftwareModule(i) = False
                            Else
                                If P2 = 0 Then
                                    TmpSoftwareModule(i) = False
                                Else
                                    TmpSoftwareModule(i) = True
                                End If
                            End If
                        Next
                        Exit Do
                    End If
                Loop

            End If
            ' Replaces the caller's array reference with the 17-entry local array, whatever size
            ' the caller passed in.
            SoftwareModule = TmpSoftwareModule
            Return True
        Catch ex As Exception
            Debug.Print("<ReadUserID_With_SWID>" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 讀取Module
    ''' </summary>
    ''' <param name="WhichModule"></param>
    ''' <param name="Active"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadModule(ByVal WhichModule As Integer, ByRef Active As Boolean) As Boolean
        ' Reads one module: command 12 is sent with the index in P1, and the key's answer is read
        ' back from P2, where 0 means off and any other number means on. Active keeps the caller's
        ' value if a step fails.
        Dim Buf(1024) As Byte

        Try
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            P1 = Convert.ToInt16(WhichModule)
            RsltCode = MSDKeyLib.SecureDongle(12, Handle(0), LP1, LP2, P1, P2, P3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            If P2 = 0 Then
                Active = False
            Else
                Active = True
            End If

            '還原
            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            Return True
        Catch ex As Exception
            Debug.Print("<ReadModule>" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 減Module
    ''' </summary>
    ''' <param name="WhichModule"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DecreaseValue(ByVal WhichModule As Integer) As Boolean
        ' Sends command 17 for one module index between the usual opening commands and command 4.
        ' The result reports only whether every step returned 0.
        Dim Buf(1024) As Byte

        Try
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            P1 = Convert.ToInt16(WhichModule)
            RsltCode = MSDKeyLib.SecureDongle(17, Handle(0), LP1, LP2, P1, P2, P3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            '還原
            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            Return True
        Catch ex As Exception
            Debug.Print("<DecreaseValue>" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' 偵測Key數量
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TotalSecureDongle() As Integer
        ' Counts attached keys: command 1 finds the first, then command 2 repeats and adds one per
        ' success. With three keys, command 1 and two command-2 calls succeed and the third
        ' command 2 returns nonzero, giving 3. No key gives 0, and so does an exception, since the
        ' Catch has no Return.
        Dim ITotalCount As Integer = 0
        Dim RtnValue As Short
        Dim Buf(1024) As Byte

        Try

            'Detech the first SDKEY
            RtnValue = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RtnValue = 0 Then
                Return 0
            Else
                ITotalCount = 1
            End If


            Do
                'Detech Other SDKEY
                RtnValue = MSDKeyLib.SecureDongle(2, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                ' &H11 leaves at once; any other nonzero code also ends the loop, through the Loop
                ' While test, without counting.
                If RtnValue = &H11 Then
                    Exit Do
                Else
                    If RtnValue = 0 Then
                        ITotalCount += 1
                    End If
                End If
            Loop While RtnValue = 0

            Return ITotalCount
        Catch ex As Exception
            Debug.Print("<TotalSecureDongle>" & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' read all sd 
    ''' </summary>
    ''' <param name="ModuleList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadAllSDUserID(ByRef ModuleList As ArrayList) As ArrayList
        ' Lists every attached key's User ID with its module values. The first pass finds keys
        ' with commands 1 and 2 and records LP1 after each find. The second pass restores each
        ' recorded LP1 and sends command 3; on success it adds Hex(LP1) to the returned list and a
        ' module string to ModuleList, so both lists grow in step. ModuleList must already exist,
        ' since Add on Nothing throws into the Catch.
        Dim Data As New ArrayList
        Dim TotalKeyNumber As Integer = 0
        ' Upper bound 32 gives room for 33 keys; a 34th would index past the end, and the
        ' exception makes the method return Nothing.
        Dim TmpKeyAvailable(32) As UInteger
        Dim TmpHandle As Integer = 0
        Dim Buf(1024) As Byte
        Dim intI As Integer
        Dim TmpStr As String
        Dim intJ As Integer
        Dim i As Short
        ' These locals hide the class fields of the same names, so the module reads below pass the
        ' locals rather than the fields.
        Dim P1, P2, P3 As Short

        Try

            'Detech the first SDKEY
            TmpHandle = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not TmpHandle = 0 Then
                Return Nothing
            Else
                TmpKeyAvailable(TotalKeyNumber) = LP1
                TotalKeyNumber = 1
            End If

            'detect the other key
            Do
                TmpHandle = MSDKeyLib.SecureDongle(2, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
                If TmpHandle = &H11 Then Exit Do
                If TmpHandle = 0 Then
                    TmpKeyAvailable(TotalKeyNumber) = LP1
                    TotalKeyNumber += 1
                End If
            Loop While (TmpHandle = 0)


            For intI = 0 To TotalKeyNumber - 1
                LP1 = TmpKeyAvailable(intI)

                '讀SD key UserID
                TmpHandle = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

                ' A key whose command 3 fails is skipped without adding to either list.
                If Not TmpHandle = 0 Then
                Else
                    Data.Add(Hex(LP1))

                    '一次讀取16個module資料
                    TmpStr = ""
                    For intJ = 0 To 15
                        i = Convert.ToInt16(intJ)
                        ' The module index goes where ReadModule puts P1, and the local P1 sits
                        ' where ReadModule reads back P2. Each value is appended as decimal text:
                        ' sixteen values of 0 or 1 give a 16-character string such as
                        ' "1000000000000000", while a value of 12 adds two characters.
                        TmpHandle = MSDKeyLib.SecureDongle(12, Handle(0), LP1, LP2, i, P1, P2, P3, Buf)
                        TmpStr &= P1
                    Next
                    ModuleList.Add(TmpStr)


                    '還原
                    TmpHandle = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)
                End If
            Next

        Catch ex As Exception
            Debug.Print("<ReadAllSDUserID>" & ex.Message)

            Return Nothing
        End Try

        Return Data

    End Function

    ''' <summary>
    ''' 讀取資料
    ''' </summary>
    ''' <param name="StartIDX"></param>
    ''' <param name="Length"></param>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReadSDData(ByVal StartIDX As Integer, ByVal Length As Integer, ByRef Data As Byte()) As Boolean
        ' Copies a range of the key's data area: command 5 receives the start offset and length in
        ' the first two value slots, and the local Buf array becomes the result.
        Dim RecStr As String = ""
        Dim Buf(1024) As Byte

        Try
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(5, Handle(0), LP1, LP2, StartIDX, Length, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            ' Reached only after command 4 succeeds, so a failure at any step leaves the caller's
            ' Data as it was.
            Data = Buf

            Return True
        Catch ex As Exception
            Debug.Print("<ReadSDData>" & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' 寫入資料
    ''' </summary>
    ''' <param name="StartIDX"></param>
    ''' <param name="Length"></param>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function WriteSDData(ByVal StartIDX As Integer, ByVal Length As Integer, ByVal Data As Byte()) As Boolean
        ' Writes to the key's data area with command 6, passing the caller's array in the buffer
        ' slot and Length as the byte count; Buf serves only the surrounding commands.
        Dim Buf(1024) As Byte

        Try
            RsltCode = MSDKeyLib.SecureDongle(1, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(3, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(6, Handle(0), LP1, LP2, StartIDX, Length, Pwd3, Pwd4, Data)

            If Not RsltCode = 0 Then Return False

            RsltCode = MSDKeyLib.SecureDongle(4, Handle(0), LP1, LP2, Pwd1, Pwd2, Pwd3, Pwd4, Buf)

            If Not RsltCode = 0 Then Return False

            Return True

        Catch ex As Exception
            Debug.Print("<WriteSDData>" & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Dongle Data加密
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function EncryptDongleData(ByVal Data As String) As String

        Dim EncryptedByte() As Byte

        Dim strEncrypted As String = ""

        ' Encoding.Default uses the system ANSI code page, so text with non-ASCII characters can
        ' hash differently on machines with different code pages. MD5 returns 16 bytes, which
        ' GetHexFromByte turns into a 39-character string.
        EncryptedByte = EncryptMD5.ComputeHash(System.Text.Encoding.Default.GetBytes(Data))
        strEncrypted = GetHexFromByte(EncryptedByte)

        Return strEncrypted


    End Function

    ''' <summary>
    ''' 轉二進位為Hex
    ''' </summary>
    ''' <param name="DataByte"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHexFromByte(ByVal DataByte() As Byte) As String
        ' Formats bytes as uppercase hex in groups of two bytes joined by dashes, with a dash
        ' before every even index after 0. Bytes AB CD 01 give "ABCD-01"; 16 bytes give 8 groups
        ' of 4 characters and 7 dashes, 39 characters in all. An empty array gives an empty
        ' string.
        Dim TmpString As String = ""
        Dim Builder As New System.Text.StringBuilder
        For Counter As Integer = 0 To DataByte.Length - 1
            If Counter > 0 AndAlso Counter Mod 2 = 0 Then
                Builder.Append("-")
            End If
            Builder.Append(DataByte(Counter).ToString("X2").ToString())
        Next
        TmpString = Builder.ToString()
        Return TmpString

    End Function

    ''' <summary>
    ''' 產生亂數
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GenerateRandData() As String
        ' Draws 4 random bytes, reads them as an unsigned 32-bit number and reduces it modulo
        ' 65535 to the range 0–65534. The format pads to eight uppercase hex digits, so 255
        ' becomes "000000FF" and the largest result is "0000FFFE".
        Dim Rand As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim RandBytes(3) As Byte
        Rand.GetBytes(RandBytes)
        Dim tmp As Long = BitConverter.ToUInt32(RandBytes, 0) Mod 65535
        Dim tmp2 As String

        tmp2 = String.Format("{0,8:X8}", tmp)

        Return tmp2

    End Function

    ''' <summary>
    ''' 讀取Dongle OS區資料
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData(ByRef Data As String) As Boolean
        ' Reads the first half as text. Indexes 0 to 499 become characters, skipping bytes 0 and
        ' 255, so an area cleared by ClearData adds nothing. Text is appended to whatever the
        ' caller passed in Data.
        Dim TmpData As Byte() = Nothing

        If ReadSDData(0, 499, TmpData) Then
            For i As Integer = 0 To 499
                If Not (TmpData(i) = 0 Or TmpData(i) = 255) Then
                    Data &= Chr(TmpData(i))
                End If
                ' Lets the window message loop run between characters, so a calling form stays
                ' responsive over the 500 iterations.
                System.Windows.Forms.Application.DoEvents()
            Next
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' 讀取Dongle OS區資料2
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadData2(ByRef Data As String) As Boolean
        ' Reads the second half, from index 500 up to one before the buffer's upper bound (500 to
        ' 1023 if the 1025-byte buffer is kept). Bytes are appended without filtering, so null
        ' padding comes through as vbNullChar characters.
        Dim TmpData As Byte() = Nothing

        If ReadSDData(0, 999, TmpData) Then
            For i As Integer = 500 To TmpData.GetUpperBound(0) - 1
                Data &= Chr(TmpData(i))
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 寫入Dongle OS區資料
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function WriteData(ByVal Data As String) As Boolean
        ' Writes text to the first half at offset 0. More than 1000 characters is refused, fewer
        ' than 500 is padded with null characters to exactly 500, and 500 to 1000 characters are
        ' written as they are. Text over 500 characters reaches into the area WriteData2 uses.
        ' ASCIIEncoding turns any non-ASCII character into '?'.
        Dim TmpByteArray() As Byte
        Dim TmpBoolean As Boolean

        If Data.Length > 1000 Then
            Return False
        End If

        If Data.Length < 500 Then
            Do Until Data.Length = 500
                Data &= vbNullChar
            Loop
        End If

        Dim a As New ASCIIEncoding

        TmpByteArray = a.GetBytes(Data)

        ' The byte count sent is the padded string length, which equals the array length because
        ' ASCII gives one byte per character.
        TmpBoolean = WriteSDData(0, Data.Length, TmpByteArray)

        Return TmpBoolean


    End Function

    ''' <summary>
    ''' 寫入Dongle OS區資料2
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function WriteData2(ByVal Data As String) As Boolean
        ' Same length rules as WriteData but starting at offset 500, so the padded minimum fills
        ' offsets 500 to 999.
        Dim TmpByteArray() As Byte
        Dim TmpBoolean As Boolean

        If Data.Length > 1000 Then
            Return False
        End If

        If Data.Length < 500 Then
            Do Until Data.Length = 500
                Data &= vbNullChar
            Loop
        End If

        Dim a As New ASCIIEncoding

        TmpByteArray = a.GetBytes(Data)

        TmpBoolean = WriteSDData(500, Data.Length, TmpByteArray)

        Return TmpBoolean


    End Function

    ''' <summary>
    ''' 清除OS資料區
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ClearData() As Boolean
        ' Overwrites offsets 0 to 499 with 500 zero bytes; ReadData skips zeros, so it then reads
        ' back nothing.
        Dim TmpByteArray() As Byte
        Dim TmpBoolean As Boolean
        Dim Data As String = ""

        Do Until Data.Length = 500
            Data &= vbNullChar
        Loop

        Dim a As New ASCIIEncoding
        TmpByteArray = a.GetBytes(Data)

        TmpBoolean = WriteSDData(0, Data.Length, TmpByteArray)

        Return TmpBoolean

    End Function

    ''' <summary>
    ''' 清除OS資料區2
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ClearData2() As Boolean
        ' Overwrites offsets 500 to 999 with 500 zero bytes, the range that ReadData2 and
        ' RetrieveRegCode read.
        Dim TmpByteArray() As Byte
        Dim TmpBoolean As Boolean
        Dim Data As String = ""

        Do Until Data.Length = 500
            Data &= vbNullChar
        Loop

        Dim a As New ASCIIEncoding
        TmpByteArray = a.GetBytes(Data)

        TmpBoolean = WriteSDData(500, Data.Length, TmpByteArray)

        Return TmpBoolean

    End Function

    ''' <summary>
    ''' The text must be hex, since WriteSDUserID parses it with base 16.
    ''' </summary>
    Public Function WriteUserID(ByVal UserID As String) As Boolean　'write by userID

        Dim bolStatus As Boolean

        bolStatus = WriteSDUserID(UserID)

        Return bolStatus

    End Function

    ''' <summary>
    ''' Reads the User ID and splits it. Everything but the last hex digit is looked up in
    ''' SoftwareID to get the product name, and the last digit is the license count, with "A"
    ''' meaning 10. So "12345673" gives the name at the matching position and a count of 3. If no
    ''' entry matches, SoftwareName and SoftwareLicense keep the caller's values; if the read fails,
    ''' they become "" and -1.
    ''' </summary>
    Public Function ReadUserID(ByRef UserID As String, ByRef SoftwareName As String, ByRef SoftwareLicense As Integer) As Boolean　'read by userID
        Dim bolStatus As Boolean

        ' Resolves to the private one-argument overload, not to this method.
        bolStatus = ReadUserID(UserID)

        If bolStatus Then
            For i As Integer = 0 To UBound(SoftwareID)
                If SoftwareID(i) = Mid(UserID, 1, UserID.Length - 1) Then
                    SoftwareName = RetrieveSoftwareName(i)

                    If Mid(UserID, UserID.Length, 1) = "A" Then
                        SoftwareLicense = 10
                    Else
                        SoftwareLicense = CInt(Mid(UserID, UserID.Length, 1))
                    End If

                    Exit For
                End If
            Next
        Else
            SoftwareName = ""
            SoftwareLicense = -1
        End If

        Return bolStatus

    End Function

    ''' <summary>
    ''' The result is True even when no key matches SoftwareID, so an all-False module array is then
    ''' the only sign of it.
    ''' </summary>
    Public Function ReadSDData(ByVal SoftwareID As String, ByRef SoftwareLicense As Short, ByRef SoftwareModules() As Boolean) As Boolean '讀SD key的 UserID, SoftwareID, SoftwareLicense, module array by the known son product
        Dim bolStatus As Boolean

        bolStatus = ReadUserID_With_SWID(SoftwareID, SoftwareLicense, SoftwareModules)

        Return bolStatus

    End Function

    ''' <summary>
    ''' Overload resolution picks this for a Boolean argument, which sends a 1 or 0 flag.
    ''' </summary>
    Public Function WriteSDModule(ByVal WhichModule As Integer, ByVal Value As Boolean) As Boolean
        Dim bolStatus As Boolean

        bolStatus = WriteModule(WhichModule, Value)

        Return bolStatus

    End Function
    ''' <summary>
    ''' Picked for an Integer argument; the number itself is stored as the module value.
    ''' </summary>
    Public Function WriteSDModule(ByVal WhichModule As Integer, ByVal Value As Integer) As Boolean
        Dim bolStatus As Boolean

        bolStatus = WriteModule(WhichModule, Value)

        Return bolStatus

    End Function

    ''' <summary>
    ''' Value changes only when every dongle step succeeds.
    ''' </summary>
    Public Function ReadSDModule(ByVal WhichModule As Integer, ByRef Value As Boolean) As Boolean
        Dim bolStatus As Boolean

        bolStatus = ReadModule(WhichModule, Value)

        Return bolStatus
    End Function

    ''' <summary>
    ''' True only if command 17 and the commands around it all return 0.
    ''' </summary>
    Public Function DecreaseModule(ByVal WhichModule As Integer) As Boolean
        Dim bolStatus As Boolean

        bolStatus = DecreaseValue(WhichModule)

        Return bolStatus
    End Function

    ''' <summary>
    ''' Builds the source text from SWID, today's local date as yyyyMMdd and an eight-digit random
    ''' hex value, separated by dashes, then hashes it into a 39-character dashed hex string. The
    ''' code is only returned, not stored on the key.
    ''' </summary>
    Public Function GenerateRegCode(ByVal SWID As String, ByRef RegCode As String) As Boolean

        Dim strSourceString As String
        Dim strEncrypted As String

        Dim bolStatus As Boolean

        strSourceString = SWID & "-" & Now.ToString("yyyyMMdd") & "-" & GenerateRandData()

        strEncrypted = EncryptDongleData(strSourceString)

        bolStatus = True
        If strEncrypted = "" Then
            bolStatus = False
        End If

        RegCode = strEncrypted

        Return bolStatus

    End Function
    ''' <summary>
    ''' Takes the first 39 characters of the second data half, the length of a code made by
    ''' GenerateRegCode. When ReadData2 fails, Exit Function returns the function's own unset value,
    ''' False, and RegCode is left unchanged.
    ''' </summary>
    Public Function RetrieveRegCode(ByRef RegCode As String) As Boolean
        Dim bolStatus As Boolean = True
        Dim strData As String = ""


        bolStatus = ReadData2(strData)

        If Not bolStatus Then Exit Function

        strData = strData.Remove(39, strData.Length - 39)

        RegCode = strData

        Return bolStatus

    End Function


#End Region

    ''' <summary>
    ''' Asks WMI for Win32_OperatingSystem and reads OSArchitecture; any text other than "32-bit",
    ''' in any letter case, marks the OS as not 32-bit. If the property is absent or an exception
    ''' occurs, the result stays True. The ManagementClass is disposed in Finally either way.
    ''' </summary>
    Private Function Is32BitOS() As Boolean

        'Win32_OperatingSystem
        Dim mc As ManagementClass = Nothing
        Dim bOS32bit As Boolean = True


        Try

            mc = New ManagementClass("Win32_OperatingSystem")

            For Each mo As ManagementObject In mc.GetInstances()

                For Each pd As PropertyData In mo.Properties

                    If pd.Name = "OSArchitecture" Then
                        If (pd.Value.ToString().ToUpper() <> "32-BIT") Then
                            bOS32bit = False
                        End If

                        ' Stops scanning properties once OSArchitecture is found.
                        Exit For
                    End If

                Next

            Next

        Catch ex As Exception
            bOS32bit = True
        Finally

            If Not mc Is Nothing Then
                mc.Dispose()
            End If

        End Try

        Return bOS32bit

    End Function

    ''' <summary>
    ''' Runs the WMI check once so WriteSDUserID can pick its native wrapper; without it, Is32Bit
    ''' starts True.
    ''' </summary>
    Public Sub New()
        If Not Is32BitOS() Then
            Is32Bit = False
        End If
    End Sub


End Class
