' Appends timestamped lines to dated log files in a Logs folder under the process's current
' working directory. WriteLog maps a log type to a file name ending in today's date, creates the
' folder and file when missing, then appends one line. Each call opens and closes its own stream,
' so no file handle stays open between calls.
Imports System.IO

Public Class LogLib

    Public Enum LogFileType
        MAISClientLog = 1
        MAISClientErrorLog = 2
        MAISOtherLog = 3
        MAISOtherErrorLog = 4
        ' The names the calling libraries use, each on the file it belongs to.
        ErrorMessage = MAISOtherErrorLog
        DACLog = MAISOtherErrorLog
        ServerLogFile = MAISOtherLog
        ERROR_LOG = MAISOtherErrorLog
        ErrorLog = MAISOtherErrorLog
    End Enum

    Private Const FExt As String = ".log"
    Private Const FFolder As String = "Logs"

    ''' <summary>
    ''' The file name takes the local date, so the first write after midnight starts a new file.
    ''' </summary>
    Private Function GetFileTitleDate() As String
        Return DateTime.Now.ToString("yyyy-MM-dd")
    End Function

    Private Function GetLogDateTime() As String
        Return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    Private Function IsLogExists(ByVal MFile As String) As Boolean
        If File.Exists(Directory.GetCurrentDirectory() + "\" + FFolder + "\" + MFile + FExt) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function CreateLog(ByVal FileName As String) As Boolean
        Dim res As Boolean = True
        Dim fs As FileStream = Nothing

        Try
            If Not Directory.Exists(Directory.GetCurrentDirectory & "\" + FFolder) Then
                Call Directory.CreateDirectory(Directory.GetCurrentDirectory & "\" + FFolder)
            End If
            ' An existing file is never recreated, so earlier entries survive; the Finally closes
            ' the new stream so WriteLogMessage can open the file.
            If Not File.Exists(Directory.GetCurrentDirectory + "\" + FFolder + "\" + FileName + FExt) Then
                fs = New FileStream(Directory.GetCurrentDirectory + "\" + FFolder + "\" + FileName + FExt, FileMode.Create)
            End If

        Catch ex As Exception
            res = False
            ' Failures here reach the caller of WriteLog rather than being returned.
            Throw ex
        Finally
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try

        Return res
    End Function

    Private Function WriteLogMessage(ByVal FileName As String, ByVal Message As String) As Boolean
        Dim res As Boolean = True
        ' Append mode adds to the end of the file. The writer is opened before the Try, so an open
        ' failure skips the Finally.
        Dim SW As StreamWriter = New StreamWriter(Directory.GetCurrentDirectory + "\" + FFolder + "\" + FileName + FExt, True)

        Try
            SW.WriteLine(Message)
        Catch ex As Exception
            res = False
            Throw ex
        Finally
            SW.Close()
        End Try

        Return res
    End Function

    Public Sub WriteLog(ByVal LogType As LogFileType, ByVal LogMessage As String)
        Dim LFileName As String = ""
        Dim LMessage As String = GetLogDateTime() + " : " + LogMessage

        ' Any other numeric value leaves LFileName empty, giving a file named only by the
        ' extension.
        Select Case LogType
            Case LogFileType.MAISClientLog
                LFileName = "MAIS Client Log_" + GetFileTitleDate()
            Case LogFileType.MAISClientErrorLog
                LFileName = "MAIS Client Error Log_" + GetFileTitleDate()
            Case LogFileType.MAISOtherLog
                LFileName = "MAIS Log_" + GetFileTitleDate()
            Case LogFileType.MAISOtherErrorLog
                LFileName = "MAIS Error Log_" + GetFileTitleDate()
        End Select

        If Not IsLogExists(LFileName) Then
            Call CreateLog(LFileName)
        End If

        Call WriteLogMessage(LFileName, LMessage)
    End Sub

    Public Sub Close()
        Finalize()
    End Sub

End Class
