' Shows transaction strings in a list capped at 300 lines and copies each shown line into
' BufferTrans. A background thread polls that buffer every 50 ms while MSvr2.mProcActive is set.
' Once the buffer holds 1000 lines, the thread either writes them to a timestamped .log file under
' the Debug folder or discards them, depending on AutoSaveDebugLog. The Export button writes the
' buffer on demand. BufferTrans is shared by the UI thread, the polling thread and the export, and
' is locked on itself. The constructor creates the thread but does not start it;
' StartTransViewerThread does.
Imports System.IO
Imports System.Threading
Public Class fTranViewer

    Private Delegate Sub DelegateInsertTrans(ByVal Trans As String)
    Private ExpMsgThread As Thread
    Private BufferTrans As New ArrayList
    Private WriteBuffer As New ArrayList
    Private MLog As New cLogWritter
    Private Const FolderName As String = "\Debug"
    Private ExportingDebug As Boolean

#Region "Trans Viewer Properties and Methods"

    Friend Sub StartTransViewerThread()
        ' A finished Thread object cannot be started again, so a new one is built whenever the old
        ' one is not alive.
        If ExpMsgThread.IsAlive = False Then
            ExpMsgThread = New Thread(AddressOf MonitorTransBuffer)
            ExpMsgThread.Start()
        End If
    End Sub

    Friend Sub StopTransViewerThread()
        If ExpMsgThread.IsAlive = True Then ExpMsgThread.Abort()
    End Sub

    Public Sub DisplayTrans(ByVal Transaction As String)
        InsertListTrans(Transaction)
    End Sub

    Private Sub InsertListTrans(ByVal Trans As String)
        Try
            ' Transactions that arrive while the form is hidden are dropped: they are neither
            ' listed nor buffered.
            If Me.Visible = True Then
                If Me.InvokeRequired Then
                    Dim d As New DelegateInsertTrans(AddressOf InsertListTrans)
                    ' The call is posted to the UI thread without waiting. There it re-enters this
                    ' method, where InvokeRequired is False.
                    Me.BeginInvoke(d, New Object() {Trans})
                Else
                    ' Only the visible list drops its oldest line. BufferTrans keeps growing until
                    ' the polling thread or an export empties it.
                    If lstDbgMsg.Items.Count >= 300 Then lstDbgMsg.Items.RemoveAt(0)
                    lstDbgMsg.Items.Add(Trans)
                    lstDbgMsg.SetSelected(lstDbgMsg.Items.Count - 1, True)
                    InsertToBuffer(Trans)
                End If
            End If
        Catch ex As Exception
            MLog.WriteLog(2, "<fTranViewer : InsertListTrans> Error : " + ex.Message)
        End Try
    End Sub

    Private Sub InsertToBuffer(ByVal Trans As String)
        Try
            ' This is the same lock object that MonitorTransBuffer (SyncLock) and ExportToFile
            ' use.
            Monitor.Enter(Me.BufferTrans)
            Me.BufferTrans.Add(Trans)
        Catch ex As Exception
            MLog.WriteLog(2, "<Trans Viewer - InsertToBuffer : Error>" + ex.Message)
            Throw ex
        Finally
            Monitor.Exit(Me.BufferTrans)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' If the Debug folder cannot be created, CheckLogFolder rethrows, so constructing the form
        ' fails.
        CheckLogFolder()
        'Thread initiation
        ExpMsgThread = New Thread(AddressOf MonitorTransBuffer)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CheckLogFolder()
        If System.IO.Directory.Exists(Application.StartupPath + FolderName) = False Then
            Try
                System.IO.Directory.CreateDirectory(Application.StartupPath + FolderName)
            Catch ex As Exception
                MLog.WriteLog(2, "<fTranViewer - CheckLogFolder: Error>" + ex.Message)
                MsgBox("Unable to create folder '\Debug'. Check with your system administrator to allow folder and file creation", MsgBoxStyle.Exclamation, "MAIS Server")
                Throw ex
            End Try
        End If
    End Sub

    Private Sub MonitorTransBuffer()
        'Monitor the size of buffer Trans Array
        Do While (MSvr2.mProcActive)
            ' Count is read without the lock, so the 1000-line check only has to be roughly
            ' current.
            If BufferTrans.Count >= 1000 Then
                If MSvr2.MSvrCfgParam.AutoSaveDebugLog Then
                    Try
                        ' With TakeLines set, the exported lines leave the buffer inside the same
                        ' lock that copies them.
                        ExportToFile(True)
                    Catch ex As Exception
                        ' ExportToFile has already logged and reported the error.
                    End Try
                Else
                    SyncLock BufferTrans
                        BufferTrans.Clear()
                    End SyncLock
                End If
            End If
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' With TakeLines the buffer is cleared together with the copy, so the lines copied leave it
    ''' even when the write then fails, and lines added during the write stay for the next export.
    ''' </summary>
    Private Sub ExportToFile(Optional ByVal TakeLines As Boolean = False)
        ' "hh" is the 12-hour hour, so 13:05:09 and 01:05:09 both give "010509".
        Dim Fname As String = "\Debug_" + Date.Now.ToString("yyyyMMdd hhmmss")
        Dim Fext As String = ".log"
        Dim DbgFile As FileStream = Nothing
        Dim DbgSw As StreamWriter = Nothing
        Dim Path As String = Application.StartupPath
        Try
            ' An existing name gets "_1" inserted before ".log". FileMode.Create replaces any file
            ' that already has the final name.
            If System.IO.File.Exists(Path + FolderName + Fname + Fext) Then
                Fname += "_1" + Fext
            Else
                Fname += Fext
            End If
            ' A snapshot is taken under the lock and round-tripped through SerializeArrayList and
            ' DeserializeArrayList into WriteBuffer. The file is then written from that copy while
            ' other threads keep adding lines.
            Monitor.Enter(BufferTrans)
            Dim StrBuffer As String = SerializeArrayList(BufferTrans)
            If TakeLines Then BufferTrans.Clear()
            Monitor.Exit(BufferTrans)
            WriteBuffer = DeserializeArrayList(StrBuffer)
            DbgFile = New FileStream(Path + FolderName + Fname, FileMode.Create)
            DbgSw = New StreamWriter(DbgFile)
            With DbgSw
                For i As Integer = 0 To WriteBuffer.Count - 1
                    .WriteLine(WriteBuffer(i).ToString)
                Next
            End With
            WriteBuffer.Clear()
        Catch ex As Exception
            MLog.WriteLog(2, "<fTranViewer - ExportToFile: Error>" + ex.Message)
            MsgBox("Unable to auto export transaction to file", MsgBoxStyle.Exclamation, "MAIS Server")
            ' The error is logged and shown, then rethrown. Both callers catch it and do nothing
            ' more.
            Throw ex
        Finally
            If DbgSw IsNot Nothing Then
                DbgSw.Close()
                DbgSw.Dispose()
            End If
            If DbgFile IsNot Nothing Then
                DbgFile.Close()
                DbgFile.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The format is an Int32 count, followed by each item as a length-prefixed string, with
    ''' Nothing written as "". DeserializeArrayList reads it back in that order, so the two must
    ''' change together.
    ''' </summary>
    Private Function SerializeArrayList(ByVal ArrList As ArrayList) As String
        Dim MemStrm As New MemoryStream
        Dim BiW As New BinaryWriter(MemStrm)
        BiW.Write(ArrList.Count)
        For Each Item As Object In ArrList
            BiW.Write(If(Item Is Nothing, "", Item.ToString))
        Next
        BiW.Flush()
        Return Convert.ToBase64String(MemStrm.ToArray)
    End Function

    Private Function DeserializeArrayList(ByVal StrArrValue As String) As ArrayList
        Dim MemStrm As New MemoryStream(Convert.FromBase64String(StrArrValue))
        Dim BiR As New BinaryReader(MemStrm)
        Dim Retval As New ArrayList
        Dim ItemCount As Integer = BiR.ReadInt32
        For i As Integer = 1 To ItemCount
            Retval.Add(BiR.ReadString)
        Next
        Return Retval
    End Function

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Or does not short-circuit here. The buffer is kept only when AutoSaveDebugLog is on and
        ' an export is running. For example, auto-save on with no export gives False Or True,
        ' which clears the buffer.
        If Not MSvr2.MSvrCfgParam.AutoSaveDebugLog Or Not ExportingDebug Then BufferTrans.Clear()
        lstDbgMsg.Items.Clear()
        Me.Hide()
    End Sub

    Private Sub lstDbgMsg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDbgMsg.DoubleClick
        lstDbgMsg.Items.Clear()
    End Sub

    Private Sub fTranViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A user close is turned into a hide through btnClose, so the form and its thread survive.
        ' Other close reasons proceed normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            btnClose.PerformClick()
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If Not BufferTrans Is Nothing Then
            If BufferTrans.Count > 0 Then
                ExportingDebug = True
                Try
                    ExportToFile()
                    ' The clear runs only after a successful write. It also drops lines that were
                    ' added during the write, and a failed export keeps them all.
                    BufferTrans.Clear()
                Catch ex As Exception
                    ' ExportToFile has already logged and reported the error.
                Finally
                    ExportingDebug = False
                End Try
            End If
        End If
    End Sub
End Class
