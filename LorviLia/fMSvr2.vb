' Windows Forms server window that declares its designer-managed controls and the state the form
' keeps. The controls include eight bus groups of labels, status boxes and send/receive picture
' boxes, serial ports for buses five to eight, a Winsock listener, and Windows Forms timers. The
' other fields are per-client and per-bus arrays, thread-pool timers, worker threads, queues, and
' configuration, licence and version values.
Imports ServerConfig
Imports TCPLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fMSvr2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base-class cleanup run even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose, with disposing True; the
            ' finalizer path passes False and leaves them alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Picture boxes, labels and status text boxes come in numbered sets, so code that handles one
    ''' bus by number must pick the matching set.
    ''' </summary>
    Friend WithEvents pboSend3 As System.Windows.Forms.PictureBox
    Friend WithEvents pboRcv3 As System.Windows.Forms.PictureBox
    Friend WithEvents pboSend4 As System.Windows.Forms.PictureBox
    Friend WithEvents pboRcv4 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkKey As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents tmrCheckDongle As System.Windows.Forms.Timer
    Friend WithEvents pboxAuxPort As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tipSvr As System.Windows.Forms.ToolTip
    Friend WithEvents lblBus5 As System.Windows.Forms.Label
    Friend WithEvents txtBusStat5 As System.Windows.Forms.TextBox
    Friend WithEvents pboSend5 As System.Windows.Forms.PictureBox
    Friend WithEvents pboRcv5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Because it is declared WithEvents, handlers can attach to this port with Handles clauses;
    ''' DataReceived fires on a worker thread, not the UI thread.
    ''' </summary>
    Friend WithEvents sPortBus5 As System.IO.Ports.SerialPort
    Friend WithEvents lblBus6 As System.Windows.Forms.Label
    Friend WithEvents txtBusStat6 As System.Windows.Forms.TextBox
    Friend WithEvents pboSend6 As System.Windows.Forms.PictureBox
    Friend WithEvents pboRcv6 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBus7 As System.Windows.Forms.Label
    Friend WithEvents txtBusStat7 As System.Windows.Forms.TextBox
    Friend WithEvents pboSend7 As System.Windows.Forms.PictureBox
    Friend WithEvents pboRcv7 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBus8 As System.Windows.Forms.Label
    Friend WithEvents txtBusStat8 As System.Windows.Forms.TextBox
    Friend WithEvents pboSend8 As System.Windows.Forms.PictureBox
    Friend WithEvents pboRcv8 As System.Windows.Forms.PictureBox
    Friend WithEvents sPortBus6 As System.IO.Ports.SerialPort
    Friend WithEvents sPortBus7 As System.IO.Ports.SerialPort
    Friend WithEvents sPortBus8 As System.IO.Ports.SerialPort
    Friend WithEvents tmrEnCardCommand As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' ActiveX Winsock control wrapped for Windows Forms; it must stay sited on the form to raise
    ''' its events.
    ''' </summary>
    Friend WithEvents wskListener3 As AxMSWinsockLib.AxWinsock

#End Region

    Private MSvrCfg As ServerConfig
    Private fTrView As fTranViewer
    Private MClientConnected As Integer
    ''' <summary>
    ''' These arrays are declared without bounds and stay Nothing until they are sized with ReDim,
    ''' so indexing them before then throws.
    ''' </summary>
    Private mClientID() As String
    Private mBufSerPortReply() As String
    Private mFDataReply() As Boolean
    Private mFTimeout() As Boolean
    Private mSendDuration() As Integer
    Private mTCP() As MTCPClient.TCP
    Private mTCPNoRespondCount() As Integer
    ''' <summary>
    ''' System.Threading.Timer callbacks run on thread-pool threads, so any control access from them
    ''' must be marshalled with Invoke or BeginInvoke.
    ''' </summary>
    Private tmrPingTermServ As System.Threading.Timer
    ''' <summary>
    ''' Used as a System.Threading.Timer period, which counts milliseconds, 20000 means one tick
    ''' every 20 seconds.
    ''' </summary>
    Private Const PingTmrInterval As Integer = 20000
    Private Const MMsgClientMax As String = "The maximum number of client connection has been reached. Please try again later."
    Private fSize As System.Drawing.Size
    Private ThSortClientCommand As System.Threading.Thread
    Private ThProcessReceivedData As System.Threading.Thread
    Private ThProcessBroadcastClient As System.Threading.Thread
    Private EnAutoDate As Boolean
    Private SendBusErrCount() As Integer
    Private bResetCardAPB As Boolean
    Private bAutoRestart As Boolean
    Private AutoRestartDay As String
    Private AutoRestartTime As String
    ''' <summary>
    ''' DateTimeFormatInfo provides culture-specific day and month names and calendar rules for date
    ''' text.
    ''' </summary>
    Private MyCalendar As System.Globalization.DateTimeFormatInfo
    Private CancelCounter As Integer
    Private bSystemShutDown As Boolean
    Private bSendStringMode As Boolean
    Private BusPollCounter() As Integer
    Private SendingData() As Boolean
    Private ServerState As String
    Private MAISDemo As Boolean
    Private Restart As Boolean
    Private OtherConnectClient As String
    Private tmrCountCmdQueue As System.Threading.Timer
    Private Const CountCmdQueueInterval As Integer = 1000
    Private tmrMainDisplayReset As System.Threading.Timer
    Private Const MainDisplayResetInterval As Integer = 5000
    Private tmrGA2ndCmdWaitTime As System.Threading.Timer
    Private tmrGA2ndCmdWaitTimeInterval As Integer
    Private IstmrGA2ndEn As Boolean
    Private GA2ndEachCmdCounter As System.Collections.ArrayList
    Private GA2ndBuffer As System.Collections.Queue
    Private AutoScanMode As Boolean
    ''' <summary>
    ''' Jagged array: the outer array and each inner array must be allocated separately, so an inner
    ''' element is Nothing until it gets its own array.
    ''' </summary>
    Private DevTCP()() As MTCPClient.TCP
    ''' <summary>
    ''' Eight separate timers share one interval field, so changing WaitTimeDisposeTCPInterval
    ''' affects whichever of them are started afterwards.
    ''' </summary>
    Private tmrWaitTimeDisposeTCP1 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP2 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP3 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP4 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP5 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP6 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP7 As System.Threading.Timer
    Private tmrWaitTimeDisposeTCP8 As System.Threading.Timer
    Private WaitTimeDisposeTCPInterval As Integer
    Private CardCmdFileStrm As System.IO.FileStream
    Private ThCardCmd As System.Threading.Thread
    Private GotCardCmd As Boolean
    ''' <summary>
    ''' A generic List of strings, unlike the non-generic ArrayList and Queue above, which hold
    ''' Object and need a cast on every read.
    ''' </summary>
    Private CardCommandList As System.Collections.Generic.List(Of String)
    Private SvrDebugMode As Boolean
    ''' <summary>
    ''' Version and revision are compile-time constants, so changing them needs a rebuild.
    ''' </summary>
    Private Const DBVersion As String = "V2.0.6"
    Private Const DBRev As String = "3"
    Private ConfirmExit As Boolean
    ''' <summary>
    ''' Public constants, so other code can read them as fMSvr2.MAppSID without an instance of the
    ''' form.
    ''' </summary>
    Public Const MAppSID As String = "ITGSW01"
    Public Const MAppSIDSingle As String = "ITGSW02"
    Private MCrtLic As MLicenseCurrent

End Class
