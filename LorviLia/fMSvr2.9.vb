Imports System.Data.SqlClient
Imports MSSQLLib
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports ServerConfig.ServerConfig
Imports TCPLib.MTCPClient
Imports KeyLib
Imports KeyLib.KeyLib
Imports CPA300
Imports DAC500Const

Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

    ' Transaction viewer
    ' String to store data reply from unit
    ' Boolean, True if data is received from unit
    ' Holds the timeout duration for data reply
    ' Flag to reset card
    ' Booleans to determine if there is a pending request to the device
    ' A new request will not be sent unless a reply is received or a timeout occurs
    ' A flag to restart software


#Region "Serial Port Initialization (7)"

    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread. A frame split across several events is
    ''' carried between them only through mBufSerPortReply(7), which holds the unterminated tail.
    ''' </summary>
    Private Sub sPortBus7_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus7.DataReceived
        Dim mTmp As String = ""
        Dim mNextBuffer As Char = Nothing
        Dim mNextReadBuf As String
        Dim mSerialPortBuf As String = ""
        mNextReadBuf = ""

        ' Get previous buffer if there are any
        If mBufSerPortReply(7) <> "" Then mTmp = mBufSerPortReply(7)

        Try
            ' Exit Sub inside the Try skips the buffer save and colour reset below. The unread
            ' bytes stay in the port's receive buffer and the saved partial frame is left as it
            ' was.
            If mProcActive = False Then
                Exit Sub
            End If
            ' Read character from serial port
            mNextBuffer = Chr(sPortBus7.ReadChar())
            ' If data is received from start of data, add '$' to differentiate start
            If CStr(mNextBuffer) = "$" Then mSerialPortBuf = mNextBuffer Else _
                If mTmp = "" Then mSerialPortBuf = "$" + mNextBuffer Else mSerialPortBuf = mNextBuffer
            mNextReadBuf = sPortBus7.ReadExisting()
            mSerialPortBuf = mSerialPortBuf + mNextReadBuf

            fTrView.DisplayTrans("<BUS 7 : Raw Data Received> : " + mNextBuffer + " ~ " + mNextReadBuf)

            ' Lit while this event is being processed and reset to black at the end, so it flashes
            ' once per receive event.
            SetRcvColor(pboRcv7, Color.DeepSkyBlue)

            ' Check for a terminator "/r", add to mTmp if terminator is not detected
            Dim Y As Integer
            For Y = 0 To (mSerialPortBuf.Length - 1)
                ' A carriage return ends a frame only when more than 2 characters are pending;
                ' otherwise it is appended to mTmp like any other character. The CR itself is
                ' never part of the queued frame. Example: pending "$01AB" plus "C" and CR gives
                ' "$01ABC", which is queued as "7,$01ABC" and shown as unit "01".
                ' A start marker begins a new frame.
                If mSerialPortBuf.Chars(Y) = "$"c Then mTmp = ""
                If (mSerialPortBuf.Chars(Y) = ControlChars.Cr) And (mTmp.Length > 2) Then
                    mFDataReply(7) = True
                    ' NNN - XX - Unit Reply
                    QueueReceivedData("7" + "," + mTmp)
                    fTrView.DisplayTrans("<BUS 7 : Raw Data Received> : " + mTmp)
                    DisplayMsgStatus(7, "Received Data from unit : " + Mid(mTmp, 2, 2))
                    mTmp = ""
                Else
                    mTmp = mTmp + mSerialPortBuf.Chars(Y)
                End If
            Next Y
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus7_DataReceived> Error : " + ex.Message)
            ' A read error still sets the reply flag, so an exception counts as a reply as far as
            ' mFDataReply is concerned.
            mFDataReply(7) = True
        End Try

        ' Also runs after a caught exception, so a partial frame collected before the error is
        ' kept for the next event.
        If mTmp = "" Then mBufSerPortReply(7) = "" Else mBufSerPortReply(7) = mTmp
        SetRcvColor(pboRcv7, Color.Black)
    End Sub

    ''' <summary>
    ''' Port errors are only logged and shown. The partial frame in mBufSerPortReply is left
    ''' untouched.
    ''' </summary>
    Private Sub sPortBus7_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus7.ErrorReceived
        Dim mCErr As String = "<fMSvr2 : sPortBus7_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try
            Select Case e.EventType
                Case SerialError.Frame
                    ErrTrap = mCErr + "Framing Error Detected"
                Case SerialError.Overrun
                    ErrTrap = mCErr + "Buffer Overrun Detected"
                Case SerialError.RXOver
                    ErrTrap = mCErr + "Input Buffer Overflow Detected"
                Case SerialError.RXParity
                    ErrTrap = mCErr + "Parity Error Detected"
                Case SerialError.TXFull
                    ErrTrap = mCErr + "Output Buffer Full Detected"
                Case Else
                    ErrTrap = mCErr + "Unknown Error"
            End Select

            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(7, "Port Error...")
        Catch Err As Exception
            MLog.WriteLog(2, mCErr + Err.Message)
        End Try

    End Sub

#End Region


#Region "Serial Port Initialization (8)"

    ''' <summary>
    ''' Same framing as bus 7. The partial frame is carried in mBufSerPortReply(8), and queued
    ''' entries start with "8".
    ''' </summary>
    Private Sub sPortBus8_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles sPortBus8.DataReceived
        Dim mTmp As String = ""
        Dim mNextBuffer As Char = Nothing
        Dim mNextReadBuf As String
        Dim mSerialPortBuf As String = ""
        mNextReadBuf = ""

        ' Get previous buffer if there are any
        If mBufSerPortReply(8) <> "" Then mTmp = mBufSerPortReply(8)

        Try
            ' Leaves the bytes unread and mBufSerPortReply(8) unchanged while processing is
            ' inactive.
            If mProcActive = False Then
                Exit Sub
            End If
            ' Read character from serial port
            mNextBuffer = Chr(sPortBus8.ReadChar())
            ' If data is received from start of data, add '$' to differentiate start
            If CStr(mNextBuffer) = "$" Then mSerialPortBuf = mNextBuffer Else _
                If mTmp = "" Then mSerialPortBuf = "$" + mNextBuffer Else mSerialPortBuf = mNextBuffer
            mNextReadBuf = sPortBus8.ReadExisting()
            mSerialPortBuf = mSerialPortBuf + mNextReadBuf

            fTrView.DisplayTrans("<BUS 8 : Raw Data Received> : " + mNextBuffer + " ~ " + mNextReadBuf)

            SetRcvColor(pboRcv8, Color.DeepSkyBlue)

            ' Check for a terminator "/r", add to mTmp if terminator is not detected
            Dim Y As Integer
            For Y = 0 To (mSerialPortBuf.Length - 1)
                ' A CR ends a frame only when more than 2 characters are pending. Shorter
                ' fragments keep it. A start marker begins a new frame.
                If mSerialPortBuf.Chars(Y) = "$"c Then mTmp = ""
                If (mSerialPortBuf.Chars(Y) = ControlChars.Cr) And (mTmp.Length > 2) Then
                    mFDataReply(8) = True
                    ' NNN - XX - Unit Reply
                    QueueReceivedData("8" + "," + mTmp)
                    fTrView.DisplayTrans("<BUS 8 : Raw Data Received> : " + mTmp)
                    DisplayMsgStatus(8, "Received Data from unit : " + Mid(mTmp, 2, 2))
                    mTmp = ""
                Else
                    mTmp = mTmp + mSerialPortBuf.Chars(Y)
                End If
            Next Y
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : sPortBus8_DataReceived> Error : " + ex.Message)
            mFDataReply(8) = True
        End Try

        If mTmp = "" Then mBufSerPortReply(8) = "" Else mBufSerPortReply(8) = mTmp
        SetRcvColor(pboRcv8, Color.Black)
    End Sub

    ''' <summary>
    ''' Logs the error only. The pending partial frame is kept.
    ''' </summary>
    Private Sub sPortBus8_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles sPortBus8.ErrorReceived
        Dim mCErr As String = "<fMSvr2 : sPortBus8_ErrorReceived> Error : "
        Dim ErrTrap As String = ""

        Try
            Select Case e.EventType
                Case SerialError.Frame
                    ErrTrap = mCErr + "Framing Error Detected"
                Case SerialError.Overrun
                    ErrTrap = mCErr + "Buffer Overrun Detected"
                Case SerialError.RXOver
                    ErrTrap = mCErr + "Input Buffer Overflow Detected"
                Case SerialError.RXParity
                    ErrTrap = mCErr + "Parity Error Detected"
                Case SerialError.TXFull
                    ErrTrap = mCErr + "Output Buffer Full Detected"
                Case Else
                    ErrTrap = mCErr + "Unknown Error"
            End Select

            MLog.WriteLog(2, ErrTrap)
            DisplayMsgStatus(8, "Port Error...")
        Catch Err As Exception
            MLog.WriteLog(2, mCErr + Err.Message)
        End Try

    End Sub

#End Region


#Region "TCP Initialization (1)"

    ''' <summary>
    ''' Each TCP event is treated as one whole frame. There is no carriage-return scan and nothing
    ''' is carried over between events. The queued entry is "bus,frame,IP address".
    ''' </summary>
    Private Sub TCPBus1_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                ' Chr maps each byte one to one. Byte values above 127 go through the current code
                ' page.
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv1, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("1" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 1 TCP : Raw Data Received> : " + DataBuf)
            ' Characters 2 and 3 follow the leading "$", so they give the unit number whether the
            ' "$" was received or added.
            DisplayMsgStatus(1, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(1) = True
            DataBuf = ""
            SetRcvColor(pboRcv1, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus1_DataReceived> Error : " + ex.Message)
            mFDataReply(1) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (2)"

    ''' <summary>
    ''' Same handling as bus 1. The entry is "2,frame,IP", and an empty payload is caught before
    ''' anything is queued.
    ''' </summary>
    Private Sub TCPBus2_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv2, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("2" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 2 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(2, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(2) = True
            DataBuf = ""
            SetRcvColor(pboRcv2, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus2_DataReceived> Error : " + ex.Message)
            mFDataReply(2) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (3)"

    ''' <summary>
    ''' Same handling as bus 1, with entries queued under bus 3.
    ''' </summary>
    Private Sub TCPBus3_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv3, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("3" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 3 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(3, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(3) = True
            DataBuf = ""
            SetRcvColor(pboRcv3, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus3_DataReceived> Error : " + ex.Message)
            mFDataReply(3) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (4)"

    ''' <summary>
    ''' Same handling as bus 1, with entries queued under bus 4.
    ''' </summary>
    Private Sub TCPBus4_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv4, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("4" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 4 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(4, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(4) = True
            DataBuf = ""
            SetRcvColor(pboRcv4, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus4_DataReceived> Error : " + ex.Message)
            mFDataReply(4) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (5)"

    ''' <summary>
    ''' Same handling as bus 1, with entries queued under bus 5.
    ''' </summary>
    Private Sub TCPBus5_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv5, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("5" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 5 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(5, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(5) = True
            DataBuf = ""
            SetRcvColor(pboRcv5, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus5_DataReceived> Error : " + ex.Message)
            mFDataReply(5) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (6)"

    ''' <summary>
    ''' Same handling as bus 1, with entries queued under bus 6.
    ''' </summary>
    Private Sub TCPBus6_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv6, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("6" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 6 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(6, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(6) = True
            DataBuf = ""
            SetRcvColor(pboRcv6, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus6_DataReceived> Error : " + ex.Message)
            mFDataReply(6) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (7)"

    ''' <summary>
    ''' Bus 7 can also receive over TCP. These whole-frame entries bypass the serial partial-frame
    ''' buffer.
    ''' </summary>
    Private Sub TCPBus7_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv7, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("7" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 7 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(7, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(7) = True
            DataBuf = ""
            SetRcvColor(pboRcv7, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus7_DataReceived> Error : " + ex.Message)
            mFDataReply(7) = True
        End Try

    End Sub


#End Region


#Region "TCP Initialization (8)"

    ''' <summary>
    ''' Bus 8 can also receive over TCP. These entries carry the IP address as a third field, and
    ''' serial entries do not.
    ''' </summary>
    Private Sub TCPBus8_DataReceived(ByVal Sender As Object, ByVal e As TCPDataReceived, ByVal IPAddress As String)
        Dim DataBuf As String = ""
        Dim ReadData() As Byte
        Dim x As Integer

        Try
            ReadData = e.DataReceived
            ' Get Data from Port
            For x = 0 To ReadData.Length - 1
                DataBuf = DataBuf + Chr(ReadData(x))
            Next x

            ' If the data does not contain "$" in first character, add "$" in front.
            If DataBuf.Chars(0) <> "$" Then DataBuf = "$" + DataBuf

            SetRcvColor(pboRcv8, Color.DeepSkyBlue)

            ' Add the Data to the Command Queueing System
            QueueReceivedData("8" + "," + DataBuf + "," + IPAddress)

            fTrView.DisplayTrans("<BUS 8 TCP : Raw Data Received> : " + DataBuf)
            DisplayMsgStatus(8, "Received Data from unit : " + Mid(DataBuf, 2, 2))
            ' Reset Variables
            mFDataReply(8) = True
            DataBuf = ""
            SetRcvColor(pboRcv8, Color.Black)
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 : TCPBus8_DataReceived> Error : " + ex.Message)
            mFDataReply(8) = True
        End Try

    End Sub


#End Region


#Region "Procedures - Timer functions"

    Private Sub tmrUpdateDateTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateDateTime.Tick
        ' This timer event function is to auto update the system date and time every 00:00
        Try
            ' There is no latch here. PerformAutoUpdateDate runs on every tick that falls within
            ' minute 00:00.
            If Now.ToString("HHmm") = "0000" Then PerformAutoUpdateDate()
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 - tmrUpdateDateTime_Tick> Error: " + ex.Message)
        End Try
    End Sub

    Private Sub tmrResetCardAPB_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrResetCardAPB.Tick
        ' This timer function resets the SkipCardAPB flag every 00:00hrs
        Try
            ' bResetCardAPB works as a latch. Any tick outside 00:00 arms it, and the first tick
            ' inside 00:00 clears it, so ProccessSkipAPBCard runs once per midnight. It starts
            ' False, so a server started during 00:00 skips that night.
            If Now.ToString("HHmm") = "0000" Then
                If bResetCardAPB Then
                    bResetCardAPB = False
                    ProccessSkipAPBCard()
                End If
            Else
                bResetCardAPB = True
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMSvr2 - tmrResetCardAPB_Tick> Error : " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' As with the date update, ProcessExpiredCards runs on every tick within minute 00:00.
    ''' </summary>
    Private Sub tmrCardExp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCardExp.Tick
        ' This timer function checks for expired cards every 00:00 hrs
        Dim CrTime As String

        Try
            ' Get the Current Time
            CrTime = Now.ToString("HHmm")

            ' Execute Function
            If CrTime = "0000" Then ProcessExpiredCards()

        Catch Ex As Exception
            MLog.WriteLog(2, "<fMSvr2 - tmrCardExp_Tick> : " + Ex.Message)
        End Try
    End Sub

    Private Sub tmrCheckDongle_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCheckDongle.Tick
        CheckPluggedDongle()
    End Sub

    Private Sub CheckPluggedDongle()
        Try
            ' The timer is stopped before the check so it cannot fire again while the check or the
            ' modal warning is running. It is re-enabled only after a good check or when the user
            ' keeps waiting. An exception leaves it disabled.
            tmrCheckDongle.Enabled = False
            Dim KLib As New KeyLib
            ' Evaluate system's key license
            If KLib.CheckDongle(MLicense) = True Then
                tmrCheckDongle.Enabled = True
            Else
                WaitForDongle()
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMAISSvr2 - CheckPluggedDongle> Error : " + ex.Message)
        End Try
    End Sub

    Private Sub WaitForDongle()
        Dim ans As DialogResult
        Dim fKeyChk As fDongleWarning
        Try
            fKeyChk = New fDongleWarning
            ans = Nothing
            fKeyChk.SWKeyLicense = MLicense
            ' Show Dongle Warning - Give User option to start MAIS 2 into Demonstration Mode if Dongle is not plugged-in
            If fKeyChk.Visible = False Then
                ' Show dongle warning
                ans = fKeyChk.ShowDialog(Me)
                ' No restarts in demo mode, Abort stops the server, and any other result keeps
                ' waiting. The licence is reset and a dongle value of 0 is sent before the
                ' restart.
                If ans = System.Windows.Forms.DialogResult.No Then
                    ' MAIS 2 SERVER will be restarted to demo mode
                    fRestartDemoWaitOK.ShowDialog(Me)
                    MLog.WriteLog(2, "<MAIS 2 Server> : Dongle key not detected, restart into demo mode.")
                    AuditTrail("Dongle Unplugged (Demo mode)", "Restart Server")
                    ' Reset MAIS 2 Software License Value
                    ResetLicenseKey()
                    ' Send Dongle Value (0) to SWLicense Var. in MSSQL
                    SendDongleValue(0)
                    ' Restart SERVER into demonstration mode
                    RestartServer_NoDongle()
                ElseIf ans = System.Windows.Forms.DialogResult.Abort Then
                    MsgBox("System error! Please restart MAIS Server and make sure the dongle is plugged-in before starting. MAIS Server will now stop.", vbExclamation, "")
                    btnStop.PerformClick()
                Else
                    ' Continue waiting for dongle/USB port
                    tmrCheckDongle.Enabled = True
                End If
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fMAISSvr2 - WaitForDongle> Error : " + ex.Message)
        End Try
    End Sub

    Private Sub RestartServer_NoDongle()
        ' Set before StopServer so the restart flag is already in place while the server shuts
        ' down.
        Restart = True
        StopServer()
        DisplayMsgStatus(0, "Restarting communication manager...")
        ' Lets the status message paint before the short pause and Application.Restart, which
        ' closes this instance and starts a new one.
        Application.DoEvents()
        Threading.Thread.Sleep(300)
        Application.Restart()
    End Sub

    ''' <summary>
    ''' The signature matches System.Threading.TimerCallback, so this runs on a thread-pool thread
    ''' rather than the UI thread.
    ''' </summary>
    Private Sub tmrCountCmdQueue_TimerCallback(ByVal state As Object)
        ' This timer event function is to dynamically update the number of commands for each port in the queue
        ' Looped every 250 milliseconds
        DisplayCommandQueueCount()
    End Sub

    Private Sub tmrSendCmdTOCounter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSendCmdTOCounter.Tick
        Dim TimedOutUnit As String
        For mBusNo As Integer = 1 To MMaxBus
            ' The Try sits inside the loop, so an error on one bus does not stop the timeout check
            ' for the rest.
            Try
                ' The count only advances for activated buses whose SendingData flag is False.
                ' PollTimeOut is measured in ticks of this timer, not in milliseconds.
                If BusActivated(mBusNo) = True And SendingData(mBusNo) = False Then
                    mSendDuration(mBusNo) += 1
                    ' If timeout, reset the variables
                    If mSendDuration(mBusNo) >= BusCommSettings(mBusNo).PollTimeOut And DeviceCommandQBuffer(mBusNo).Count <> 0 Then

                        ' Characters 2 and 3 of the head queued command are the unit number shown
                        ' in the message. The command is not removed from the queue here.
                        TimedOutUnit = Mid(DeviceCommandQBuffer(mBusNo)(0).ToString, 2, 2)

                        ' *** Reset the send duration parameter
                        mSendDuration(mBusNo) = 0

                        mFTimeout(mBusNo) = True

                        ' Update RTU status buffer here
                        If DevColdStart(mBusNo, TimedOutUnit) = False Then DisplayMsgStatus(mBusNo, "Receiving Error : Unit " + TimedOutUnit + " Timed Out")

                    End If
                End If
                ' DoEvents runs for each bus and lets other UI events, including other timer
                ' ticks, run in the middle of this loop.
                Application.DoEvents()
            Catch ex As Exception
                MLog.WriteLog(2, "<fMSvr2 : tmrSendCmdTOCounter Tick> Error : " + ex.Message)
            End Try
        Next
    End Sub

#End Region

End Class
