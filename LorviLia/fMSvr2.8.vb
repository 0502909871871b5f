Imports MSWinsockLib
Imports MSSQLLib.MSSQLServer
Imports DAC100
Imports DAC200
Imports LAC500
Imports CPA300
Imports System.IO.Ports

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form



    ' ---------------------------------------------------------------------------------------
    ' Procedure : sPortBus1_DataReceived
    ' DateTime  : 9/18/09 06:56
    ' Purpose   : BUS 1 : Serial port event procedure called when serial port received data
    ' ---------------------------------------------------------------------------------------
    Private Sub sPortBus1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus1.DataReceived

        Dim rdString As String = ""         ' hold buffer Data
        Dim chrOneChar As Char = ""         ' received Char
        Dim newData As String = ""
        Dim newLine As String = ""
        Dim mRcbColor As Color


        ' A packet can be split across several DataReceived events, so rdString resumes the
        ' unfinished packet this bus left behind last time.
        If mBufSerPortReply(1) <> "" Then rdString = mBufSerPortReply(1)

        Try
            ' While processing is inactive the port is not read. Received characters stay in the
            ' port's buffer, the stored partial packet is untouched and the indicator keeps its
            ' color.
            If mProcActive = False Then Exit Sub

            ' The first character is read on its own so it can be tested for "$" before the rest
            ' is taken.
            chrOneChar = Chr(sPortBus1.ReadChar)               ' read 1 char from buffer

            ' if first char is $ then assign to newData
            If chrOneChar = "$" Then
                newData = chrOneChar
            ElseIf rdString = "" Then
                ' With nothing pending, a "$" is put in front so every held packet starts with
                ' "$", whatever the first received character is.
                newData = "$" & chrOneChar                  ' insert $ 1st char for received block
            Else
                newData = chrOneChar                        ' just append char to buffer
            End If

            ' ReadExisting drains everything else already buffered, so one event can carry several
            ' packets or only part of one.
            newLine = sPortBus1.ReadExisting
            newData += newLine

            ' This logs the characters exactly as read, before a "$" is inserted.
            fTrView.DisplayTrans("<BUS 1 : Raw Data Received> : " & chrOneChar & " ~ " & newLine)
            ' The indicator is blue only while this handler runs. It is set back to black at the
            ' end, even after a caught exception.
            SetRcvColor(pboRcv1, Color.DeepSkyBlue)
            For i As Integer = 0 To newData.Length - 1

                ' A carriage return closes a packet only when more than two characters are held.
                ' That guarantees the "$" plus the two characters Mid(rdString, 2, 2) shows as the
                ' unit. The carriage return itself is not queued, and the packet is queued with
                ' the bus number in front, e.g. "1,$07AB". A "$" starts a new packet, so an
                ' unfinished packet held before it is dropped.
                If newData.Chars(i) = "$"c Then rdString = ""
                If (newData.Chars(i) = ControlChars.Cr And rdString.Length > 2) Then

                    'data packet found 
                    mFDataReply(1) = True
                    ' now queue up data
                    QueueReceivedData("1," & rdString)
                    fTrView.DisplayTrans("<BUS 1 : Raw Data Received> : " & rdString)
                    ' The unit is shown as the two characters after the leading "$"; for "$07AB"
                    ' that is "07".
                    DisplayMsgStatus(1, "Received Data from unit : " & Mid(rdString, 2, 2))
                    ' look for more data after current data packet 
                    rdString = ""
                Else
                    ' Every other character is appended to the pending packet, including a
                    ' carriage return that arrives while two or fewer characters are held.
                    rdString += newData.Chars(i)
                End If

            Next
        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus1_DataReceived> Error : " & Ex.Message)
            ' The reply flag is raised on failure too, so mFDataReply(1) turns True whether the
            ' read succeeded or threw. Characters from this event not yet moved into rdString are
            ' lost.
            mFDataReply(1) = True ' set flag
        End Try


        ' This runs after the Try even when an exception was caught, so whatever was collected
        ' before the failure is kept for the next event. An empty string clears the bus buffer. It
        ' is not reached when mProcActive is False, because Exit Sub leaves first.
        If rdString = "" Then
            mBufSerPortReply(1) = ""
        Else
            mBufSerPortReply(1) = rdString
        End If
        SetRcvColor(pboRcv1, Color.Black)
    End Sub

    Private Sub SetRcvColor(ByVal pbo As Control, ByVal clr As Color)
        If pbo.InvokeRequired Then
            pbo.BeginInvoke(New Action(Of Control, Color)(AddressOf SetRcvColor), pbo, clr)
        Else
            pbo.BackColor = clr
        End If
    End Sub

    ' ----------------------------------------------------------------------------------------------
    ' Procedure : sPortBus1_ErrorReceived
    ' Purpose   : BUS 1 : Serial port event procedure called when serial port received error
    ' ----------------------------------------------------------------------------------------------
    Private Sub sPortBus1_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus1.ErrorReceived

        ' The error handler only logs and shows status; it leaves mBufSerPortReply(1) alone. A
        ' partial packet held before a port error is therefore continued by the next data
        ' received.
        Dim errmsg As String = "<fMSvr2 : sPortBus1_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try

            ' Case Else covers any SerialError value not listed, so every error event is logged
            ' with some text.
            Select Case e.EventType
                Case SerialError.Frame              ' Serial Port protocol prevented data from arriving at the hardware port.
                    ErrTrap = errmsg & "Framing Error Detected"
                Case SerialError.Overrun            ' A character was lost by the hardware receive port from serial driver
                    ErrTrap = errmsg & "Buffer Overrun Detected"
                Case SerialError.RXOver             ' Buffer Overflow error detected
                    ErrTrap = errmsg & "Input Buffer Overflow Detected"
                Case SerialError.RXParity           ' Parity Error error detected 
                    ErrTrap = errmsg & "Parity Error Detected"
                Case SerialError.TXFull             ' Buffer full error detected
                    ErrTrap = errmsg & "Output Buffer Full Detected"
                Case Else
                    ErrTrap = errmsg & "Unknown Error"
            End Select
            MLog.WriteLog(2, ErrTrap)
            ' The status line names only the bus; the error type goes only to the log.
            DisplayMsgStatus(1, "Port Error...")
        Catch ex As Exception
            MLog.WriteLog(2, errmsg & ex.Message)

        End Try

    End Sub

    ' ---------------------------------------------------------------------------------------
    ' Procedure : sPortBus2_DataReceived
    ' DateTime  : 9/18/09 06:56
    ' Purpose   : BUS 2 : Serial port event procedure called when serial port received data
    ' ---------------------------------------------------------------------------------------
    Private Sub sPortBus2_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus2.DataReceived

        Dim rdString As String = ""         ' hold buffer Data
        Dim chrOneChar As Char = ""         ' received Char
        Dim newData As String = ""
        Dim newLine As String = ""
        Dim mRcbColor As Color


        ' This is the same packet assembly as bus 1, using index 2 of both arrays, sPortBus2 and
        ' pboRcv2. The six handlers must stay alike, so a change to one belongs in all six.
        If mBufSerPortReply(2) <> "" Then rdString = mBufSerPortReply(2)

        Try
            If mProcActive = False Then Exit Sub

            chrOneChar = Chr(sPortBus2.ReadChar)               ' read 1 char from buffer

            ' if first char is $ then assign to newData
            If chrOneChar = "$" Then
                newData = chrOneChar
            ElseIf rdString = "" Then
                newData = "$" & chrOneChar                  ' insert $ 1st char for received block
            Else
                newData = chrOneChar                        ' just append char to buffer
            End If

            newLine = sPortBus2.ReadExisting
            newData += newLine

            fTrView.DisplayTrans("<BUS 2 : Raw Data Received> : " & chrOneChar & " ~ " & newLine)
            SetRcvColor(pboRcv2, Color.DeepSkyBlue)
            For i As Integer = 0 To newData.Length - 1

                ' As on bus 1, the packet needs more than two characters before the carriage
                ' return and is queued with "2," in front.
                If newData.Chars(i) = "$"c Then rdString = ""
                If (newData.Chars(i) = ControlChars.Cr And rdString.Length > 2) Then

                    'data packet found 
                    mFDataReply(2) = True
                    ' now queue up data
                    QueueReceivedData("2," & rdString)
                    fTrView.DisplayTrans("<BUS 2 : Raw Data Received> : " & rdString)
                    DisplayMsgStatus(2, "Received Data from unit : " & Mid(rdString, 2, 2))
                    ' look for more data after current data packet 
                    rdString = ""
                Else
                    rdString += newData.Chars(i)
                End If

            Next
        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus2_DataReceived> Error : " & Ex.Message)
            mFDataReply(2) = True ' set flag
        End Try


        If rdString = "" Then
            mBufSerPortReply(2) = ""
        Else
            mBufSerPortReply(2) = rdString
        End If
        SetRcvColor(pboRcv2, Color.Black)
    End Sub

    ' ----------------------------------------------------------------------------------------------
    ' Procedure : sPortBus2_ErrorReceived
    ' Purpose   : BUS 2 : Serial port event procedure called when serial port received error
    ' ----------------------------------------------------------------------------------------------
    Private Sub sPortBus2_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus2.ErrorReceived

        ' This is the same mapping as bus 1; only the bus number in the log prefix and status
        ' differs.
        Dim errmsg As String = "<fMSvr2 : sPortBus2_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try

            Select Case e.EventType
                Case SerialError.Frame              ' Serial Port protocol prevented data from arriving at the hardware port.
                    ErrTrap = errmsg & "Framing Error Detected"
                Case SerialError.Overrun            ' A character was lost by the hardware receive port from serial driver
                    ErrTrap = errmsg & "Buffer Overrun Detected"
                Case SerialError.RXOver             ' Buffer Overflow error detected
                    ErrTrap = errmsg & "Input Buffer Overflow Detected"
                Case SerialError.RXParity           ' Parity Error error detected 
                    ErrTrap = errmsg & "Parity Error Detected"
                Case SerialError.TXFull             ' Buffer full error detected
                    ErrTrap = errmsg & "Output Buffer Full Detected"
                Case Else
                    ErrTrap = errmsg & "Unknown Error"
            End Select
            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(2, "Port Error...")
        Catch ex As Exception
            MLog.WriteLog(2, errmsg & ex.Message)

        End Try

    End Sub

    ' ---------------------------------------------------------------------------------------
    ' Procedure : sPortBus3_DataReceived
    ' DateTime  : 9/18/09 06:56
    ' Purpose   : BUS 3 : Serial port event procedure called when serial port received data
    ' ---------------------------------------------------------------------------------------
    Private Sub sPortBus3_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus3.DataReceived

        Dim rdString As String = ""         ' hold buffer Data
        Dim chrOneChar As Char = ""         ' received Char
        Dim newData As String = ""
        Dim newLine As String = ""
        Dim mRcbColor As Color


        ' This is the same packet assembly as bus 1, using index 3 of both arrays, sPortBus3 and
        ' pboRcv3.
        If mBufSerPortReply(3) <> "" Then rdString = mBufSerPortReply(3)

        Try
            If mProcActive = False Then Exit Sub

            chrOneChar = Chr(sPortBus3.ReadChar)               ' read 1 char from buffer

            ' if first char is $ then assign to newData
            If chrOneChar = "$" Then
                newData = chrOneChar
            ElseIf rdString = "" Then
                newData = "$" & chrOneChar                  ' insert $ 1st char for received block
            Else
                newData = chrOneChar                        ' just append char to buffer
            End If

            newLine = sPortBus3.ReadExisting
            newData += newLine

            fTrView.DisplayTrans("<BUS 3 : Raw Data Received> : " & chrOneChar & " ~ " & newLine)
            SetRcvColor(pboRcv3, Color.DeepSkyBlue)
            For i As Integer = 0 To newData.Length - 1

                ' As on bus 1, the packet needs more than two characters before the carriage
                ' return and is queued with "3," in front.
                If newData.Chars(i) = "$"c Then rdString = ""
                If (newData.Chars(i) = ControlChars.Cr And rdString.Length > 2) Then

                    'data packet found 
                    mFDataReply(3) = True
                    ' now queue up data
                    QueueReceivedData("3," & rdString)
                    fTrView.DisplayTrans("<BUS 3 : Raw Data Received> : " & rdString)
                    DisplayMsgStatus(3, "Received Data from unit : " & Mid(rdString, 2, 2))
                    ' look for more data after current data packet 
                    rdString = ""
                Else
                    rdString += newData.Chars(i)
                End If

            Next
        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus3_DataReceived> Error : " & Ex.Message)
            mFDataReply(3) = True ' set flag
        End Try


        If rdString = "" Then
            mBufSerPortReply(3) = ""
        Else
            mBufSerPortReply(3) = rdString
        End If
        SetRcvColor(pboRcv3, Color.Black)
    End Sub

    ' ----------------------------------------------------------------------------------------------
    ' Procedure : sPortBus3_ErrorReceived
    ' Purpose   : BUS 3 : Serial port event procedure called when serial port received error
    ' ----------------------------------------------------------------------------------------------
    Private Sub sPortBus3_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus3.ErrorReceived

        ' This is the same mapping as bus 1; only the bus number in the log prefix and status
        ' differs.
        Dim errmsg As String = "<fMSvr2 : sPortBus3_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try

            Select Case e.EventType
                Case SerialError.Frame              ' Serial Port protocol prevented data from arriving at the hardware port.
                    ErrTrap = errmsg & "Framing Error Detected"
                Case SerialError.Overrun            ' A character was lost by the hardware receive port from serial driver
                    ErrTrap = errmsg & "Buffer Overrun Detected"
                Case SerialError.RXOver             ' Buffer Overflow error detected
                    ErrTrap = errmsg & "Input Buffer Overflow Detected"
                Case SerialError.RXParity           ' Parity Error error detected 
                    ErrTrap = errmsg & "Parity Error Detected"
                Case SerialError.TXFull             ' Buffer full error detected
                    ErrTrap = errmsg & "Output Buffer Full Detected"
                Case Else
                    ErrTrap = errmsg & "Unknown Error"
            End Select
            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(3, "Port Error...")
        Catch ex As Exception
            MLog.WriteLog(2, errmsg & ex.Message)

        End Try

    End Sub

    ' ---------------------------------------------------------------------------------------
    ' Procedure : sPortBus4_DataReceived
    ' DateTime  : 9/18/09 06:56
    ' Purpose   : BUS 4 : Serial port event procedure called when serial port received data
    ' ---------------------------------------------------------------------------------------
    Private Sub sPortBus4_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus4.DataReceived

        Dim rdString As String = ""         ' hold buffer Data
        Dim chrOneChar As Char = ""         ' received Char
        Dim newData As String = ""
        Dim newLine As String = ""
        Dim mRcbColor As Color


        ' This is the same packet assembly as bus 1, using index 4 of both arrays, sPortBus4 and
        ' pboRcv4.
        If mBufSerPortReply(4) <> "" Then rdString = mBufSerPortReply(4)

        Try
            If mProcActive = False Then Exit Sub

            chrOneChar = Chr(sPortBus4.ReadChar)               ' read 1 char from buffer

            ' if first char is $ then assign to newData
            If chrOneChar = "$" Then
                newData = chrOneChar
            ElseIf rdString = "" Then
                newData = "$" & chrOneChar                  ' insert $ 1st char for received block
            Else
                newData = chrOneChar                        ' just append char to buffer
            End If

            newLine = sPortBus4.ReadExisting
            newData += newLine

            fTrView.DisplayTrans("<BUS 4 : Raw Data Received> : " & chrOneChar & " ~ " & newLine)
            SetRcvColor(pboRcv4, Color.DeepSkyBlue)
            For i As Integer = 0 To newData.Length - 1

                ' As on bus 1, the packet needs more than two characters before the carriage
                ' return and is queued with "4," in front.
                If newData.Chars(i) = "$"c Then rdString = ""
                If (newData.Chars(i) = ControlChars.Cr And rdString.Length > 2) Then

                    'data packet found 
                    mFDataReply(4) = True
                    ' now queue up data
                    QueueReceivedData("4," & rdString)
                    fTrView.DisplayTrans("<BUS 4 : Raw Data Received> : " & rdString)
                    DisplayMsgStatus(4, "Received Data from unit : " & Mid(rdString, 2, 2))
                    ' look for more data after current data packet 
                    rdString = ""
                Else
                    rdString += newData.Chars(i)
                End If

            Next
        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus4_DataReceived> Error : " & Ex.Message)
            mFDataReply(4) = True ' set flag
        End Try


        If rdString = "" Then
            mBufSerPortReply(4) = ""
        Else
            mBufSerPortReply(4) = rdString
        End If
        SetRcvColor(pboRcv4, Color.Black)
    End Sub

    ' ----------------------------------------------------------------------------------------------
    ' Procedure : sPortBus4_ErrorReceived
    ' Purpose   : BUS 4 : Serial port event procedure called when serial port received error
    ' ----------------------------------------------------------------------------------------------
    Private Sub sPortBus4_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus4.ErrorReceived

        ' This is the same mapping as bus 1; only the bus number in the log prefix and status
        ' differs.
        Dim errmsg As String = "<fMSvr2 : sPortBus4_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try

            Select Case e.EventType
                Case SerialError.Frame              ' Serial Port protocol prevented data from arriving at the hardware port.
                    ErrTrap = errmsg & "Framing Error Detected"
                Case SerialError.Overrun            ' A character was lost by the hardware receive port from serial driver
                    ErrTrap = errmsg & "Buffer Overrun Detected"
                Case SerialError.RXOver             ' Buffer Overflow error detected
                    ErrTrap = errmsg & "Input Buffer Overflow Detected"
                Case SerialError.RXParity           ' Parity Error error detected 
                    ErrTrap = errmsg & "Parity Error Detected"
                Case SerialError.TXFull             ' Buffer full error detected
                    ErrTrap = errmsg & "Output Buffer Full Detected"
                Case Else
                    ErrTrap = errmsg & "Unknown Error"
            End Select
            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(4, "Port Error...")
        Catch ex As Exception
            MLog.WriteLog(2, errmsg & ex.Message)

        End Try

    End Sub

    ' ---------------------------------------------------------------------------------------
    ' Procedure : sPortBus5_DataReceived
    ' DateTime  : 9/18/09 06:56
    ' Purpose   : BUS 5 : Serial port event procedure called when serial port received data
    ' ---------------------------------------------------------------------------------------
    Private Sub sPortBus5_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus5.DataReceived

        Dim rdString As String = ""         ' hold buffer Data
        Dim chrOneChar As Char = ""         ' received Char
        Dim newData As String = ""
        Dim newLine As String = ""
        Dim mRcbColor As Color


        ' This is the same packet assembly as bus 1, using index 5 of both arrays, sPortBus5 and
        ' pboRcv5.
        If mBufSerPortReply(5) <> "" Then rdString = mBufSerPortReply(5)

        Try
            If mProcActive = False Then Exit Sub

            chrOneChar = Chr(sPortBus5.ReadChar)               ' read 1 char from buffer

            ' if first char is $ then assign to newData
            If chrOneChar = "$" Then
                newData = chrOneChar
            ElseIf rdString = "" Then
                newData = "$" & chrOneChar                  ' insert $ 1st char for received block
            Else
                newData = chrOneChar                        ' just append char to buffer
            End If

            newLine = sPortBus5.ReadExisting
            newData += newLine

            fTrView.DisplayTrans("<BUS 5 : Raw Data Received> : " & chrOneChar & " ~ " & newLine)
            SetRcvColor(pboRcv5, Color.DeepSkyBlue)
            For i As Integer = 0 To newData.Length - 1

                ' As on bus 1, the packet needs more than two characters before the carriage
                ' return and is queued with "5," in front.
                If newData.Chars(i) = "$"c Then rdString = ""
                If (newData.Chars(i) = ControlChars.Cr And rdString.Length > 2) Then

                    'data packet found 
                    mFDataReply(5) = True
                    ' now queue up data
                    QueueReceivedData("5," & rdString)
                    fTrView.DisplayTrans("<BUS 5 : Raw Data Received> : " & rdString)
                    DisplayMsgStatus(5, "Received Data from unit : " & Mid(rdString, 2, 2))
                    ' look for more data after current data packet 
                    rdString = ""
                Else
                    rdString += newData.Chars(i)
                End If

            Next
        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus5_DataReceived> Error : " & Ex.Message)
            mFDataReply(5) = True ' set flag
        End Try


        If rdString = "" Then
            mBufSerPortReply(5) = ""
        Else
            mBufSerPortReply(5) = rdString
        End If
        SetRcvColor(pboRcv5, Color.Black)
    End Sub

    ' ----------------------------------------------------------------------------------------------
    ' Procedure : sPortBus5_ErrorReceived
    ' Purpose   : BUS 5 : Serial port event procedure called when serial port received error
    ' ----------------------------------------------------------------------------------------------
    Private Sub sPortBus5_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus5.ErrorReceived

        ' This is the same mapping as bus 1; only the bus number in the log prefix and status
        ' differs.
        Dim errmsg As String = "<fMSvr2 : sPortBus5_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try

            Select Case e.EventType
                Case SerialError.Frame              ' Serial Port protocol prevented data from arriving at the hardware port.
                    ErrTrap = errmsg & "Framing Error Detected"
                Case SerialError.Overrun            ' A character was lost by the hardware receive port from serial driver
                    ErrTrap = errmsg & "Buffer Overrun Detected"
                Case SerialError.RXOver             ' Buffer Overflow error detected
                    ErrTrap = errmsg & "Input Buffer Overflow Detected"
                Case SerialError.RXParity           ' Parity Error error detected 
                    ErrTrap = errmsg & "Parity Error Detected"
                Case SerialError.TXFull             ' Buffer full error detected
                    ErrTrap = errmsg & "Output Buffer Full Detected"
                Case Else
                    ErrTrap = errmsg & "Unknown Error"
            End Select
            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(5, "Port Error...")
        Catch ex As Exception
            MLog.WriteLog(2, errmsg & ex.Message)

        End Try

    End Sub

    ' ---------------------------------------------------------------------------------------
    ' Procedure : sPortBus6_DataReceived
    ' DateTime  : 9/18/09 06:56
    ' Purpose   : BUS 6 : Serial port event procedure called when serial port received data
    ' ---------------------------------------------------------------------------------------
    Private Sub sPortBus6_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus6.DataReceived

        Dim rdString As String = ""         ' hold buffer Data
        Dim chrOneChar As Char = ""         ' received Char
        Dim newData As String = ""
        Dim newLine As String = ""
        Dim mRcbColor As Color


        ' This is the same packet assembly as bus 1, using index 6 of both arrays, sPortBus6 and
        ' pboRcv6. Index 6 is the highest used, which sets the minimum array size.
        If mBufSerPortReply(6) <> "" Then rdString = mBufSerPortReply(6)

        Try
            If mProcActive = False Then Exit Sub

            chrOneChar = Chr(sPortBus6.ReadChar)               ' read 1 char from buffer

            ' if first char is $ then assign to newData
            If chrOneChar = "$" Then
                newData = chrOneChar
            ElseIf rdString = "" Then
                newData = "$" & chrOneChar                  ' insert $ 1st char for received block
            Else
                newData = chrOneChar                        ' just append char to buffer
            End If

            newLine = sPortBus6.ReadExisting
            newData += newLine

            fTrView.DisplayTrans("<BUS 6 : Raw Data Received> : " & chrOneChar & " ~ " & newLine)
            SetRcvColor(pboRcv6, Color.DeepSkyBlue)
            For i As Integer = 0 To newData.Length - 1

                ' As on bus 1, the packet needs more than two characters before the carriage
                ' return and is queued with "6," in front.
                If newData.Chars(i) = "$"c Then rdString = ""
                If (newData.Chars(i) = ControlChars.Cr And rdString.Length > 2) Then

                    'data packet found 
                    mFDataReply(6) = True
                    ' now queue up data
                    QueueReceivedData("6," & rdString)
                    fTrView.DisplayTrans("<BUS 6 : Raw Data Received> : " & rdString)
                    DisplayMsgStatus(6, "Received Data from unit : " & Mid(rdString, 2, 2))
                    ' look for more data after current data packet 
                    rdString = ""
                Else
                    rdString += newData.Chars(i)
                End If

            Next
        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus6_DataReceived> Error : " & Ex.Message)
            mFDataReply(6) = True ' set flag
        End Try


        If rdString = "" Then
            mBufSerPortReply(6) = ""
        Else
            mBufSerPortReply(6) = rdString
        End If
        SetRcvColor(pboRcv6, Color.Black)
    End Sub

    ' ----------------------------------------------------------------------------------------------
    ' Procedure : sPortBus6_ErrorReceived
    ' Purpose   : BUS 6 : Serial port event procedure called when serial port received error
    ' ----------------------------------------------------------------------------------------------
    Private Sub sPortBus6_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus6.ErrorReceived

        ' This is the same mapping as bus 1; only the bus number in the log prefix and status
        ' differs.
        Dim errmsg As String = "<fMSvr2 : sPortBus6_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try

            Select Case e.EventType
                Case SerialError.Frame              ' Serial Port protocol prevented data from arriving at the hardware port.
                    ErrTrap = errmsg & "Framing Error Detected"
                Case SerialError.Overrun            ' A character was lost by the hardware receive port from serial driver
                    ErrTrap = errmsg & "Buffer Overrun Detected"
                Case SerialError.RXOver             ' Buffer Overflow error detected
                    ErrTrap = errmsg & "Input Buffer Overflow Detected"
                Case SerialError.RXParity           ' Parity Error error detected 
                    ErrTrap = errmsg & "Parity Error Detected"
                Case SerialError.TXFull             ' Buffer full error detected
                    ErrTrap = errmsg & "Output Buffer Full Detected"
                Case Else
                    ErrTrap = errmsg & "Unknown Error"
            End Select
            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(6, "Port Error...")
        Catch ex As Exception
            MLog.WriteLog(2, errmsg & ex.Message)

        End Try

    End Sub

End Class
