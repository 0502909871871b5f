''' <summary>
''' Builds IOB500 I/O board command strings (model 0B) in the controllers' frame: "1", a two-letter
''' command, the data, a two-digit hex checksum of the data only, and a carriage return. Commands
''' that carry no data carry no checksum.
''' </summary>
Public Class IOB500Lib

    Private MLog As New LogLib
    Private Const CR As Char = ChrW(13)
    Private ProtocolStr As String

    'For 07 Polling Transaction Pointer
    Public Function PollTransaction(ByVal IODevID As String) As String
        ' The server passes whatever followed the poll code, which is usually nothing.
        If IODevID = "" Then
            ProtocolStr = "1PT" & CR
        Else
            ProtocolStr = "1PT" & IODevID & GenCheckSum(IODevID) & CR
        End If
        Return ProtocolStr
    End Function

    'For 17 Request All Information
    Public Function GetDeviceInformation() As String
        ProtocolStr = "1IF" & CR
        Return ProtocolStr
    End Function

    'For Generate MAIS Protocol from IOB500
    Public Function GenerateWELBETRAProtocol(ByVal Protocol As String) As String
        Dim ProtocolStr As String = ""

        Select Case Protocol
            Case "1PT" '07. Polling Transaction Pointer
                ProtocolStr = "ATP"
            Case "1IF" '17. Request All Information
                ProtocolStr = "SDI"
            Case Else
                ProtocolStr = ""
        End Select

        Return ProtocolStr
    End Function

    ''' <summary>
    ''' Sums the character codes of Data, keeps the low byte and returns it as two uppercase hex
    ''' digits.
    ''' </summary>
    Private Function GenCheckSum(ByVal Data As String) As String
        Dim CheckSum As String = ""

        Try
            Dim MCheckSum As Integer = 0
            Dim c As Integer = 0

            For c = 1 To Data.Length
                MCheckSum = MCheckSum + Asc(Mid(Data, c, 1))
            Next

            Dim HexCheckSum As String = Hex(MCheckSum Mod 256)
            If HexCheckSum.Length = 1 Then HexCheckSum = "0" & HexCheckSum

            CheckSum = HexCheckSum

        Catch ex As Exception
            MLog.WriteLog(LogLib.LogFileType.DACLog, "<IOB500 - GenCheckSum: Error>" & ex.Message)
            Throw ex
        End Try

        Return CheckSum
    End Function

End Class
